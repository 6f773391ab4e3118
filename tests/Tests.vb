' The job with real keys: both frames shown, Escape alone ends it.
Module Tests
    Function Main() As Integer
        Dim Bild As New Bitmap("Sprite.BMP"), Gesehen As New List(Of Color), Takte = 0
        Dim Uhr As New Timer With {.Interval = 50}
        AddHandler Uhr.Tick, Sub()
            Takte += 1
            ' Ends with exit code 1 after 200 ticks of 50 ms, about ten seconds.
            If Takte > 200 Then Environment.Exit(1)
            Gesehen.Add(CType(MYUSER.GetDirectX2DForm.BackgroundImage, Bitmap).GetPixel(60, 60))
            ' Only "a" is sent for the first 40 ticks; Escape follows from tick 41 on.
            Process.Start("xdotool", "mousemove 99 99 click 1 key " & If(Takte <= 40, "a", "Escape"))
        End Sub
        Uhr.Start()
        MyOnEventUser()
        ' Passes only if the sprite colours at (40, 9) and (72, 9) were each sampled at (60, 60)
        ' on some tick.
        Return If({40, 72}.All(Function(X) Gesehen.Contains(Bild.GetPixel(X, 9))), 0, 1)
    End Function
End Module
