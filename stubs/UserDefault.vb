' Stand-in for the 2D engine (not to be had): GDI+ on a Form, not DirectX.
Namespace UserDefault
Class cUserDefault
    Public MYMK2DDRAW As New MKDRAW, MYMK2DANIM As New MKANIM, GetDirectX2DForm As New Form
    Private Taste%
    Sub ShowDirectX2DForm()
        ' Mono at times drops Escape's KeyPress.
        AddHandler GetDirectX2DForm.KeyDown, Sub(s, e) Taste = e.KeyValue
        AddHandler GetDirectX2DForm.KeyPress, Sub(s, e) Taste = AscW(e.KeyChar)
        GetDirectX2DForm.Show()
    End Sub
    Function GetKeyAsci%()
        Application.DoEvents()
        Return Taste
    End Function
    Sub DeleteDirectX2DForm()
        GetDirectX2DForm.Dispose()
    End Sub
End Class
Class MKDRAW
    Enum FRAMES
        FPS60 = 60
    End Enum
    Private Fenster As Form, Puffer As Graphics, Bilder As New Dictionary(Of Integer, Image)
    Sub Aktiviere(F As Form, A As Boolean, B As Boolean)
        Fenster = F
        F.BackgroundImage = New Bitmap(F.ClientSize.Width, F.ClientSize.Height)
        Puffer = Graphics.FromImage(F.BackgroundImage)
    End Sub
    Sub LeseBild(Nr%, Datei$, A As Boolean)
        Bilder(Nr) = Image.FromFile(Datei)
    End Sub
    Sub BeginSynchronisation()
        Puffer.Clear(Color.Black)
    End Sub
    Sub KopiereBild(Nr%, X%, Y%, VonX%, VonY%, Breite%, Höhe%, A As Boolean)
        Puffer.DrawImage(Bilder(Nr), X, Y, New Rectangle(VonX, VonY, Breite, Höhe), GraphicsUnit.Pixel)
    End Sub
    Sub FontText(X%, Y%, Text$, A As Boolean, B As Boolean)
        Puffer.DrawString(Text, Fenster.Font, Brushes.White, X, Y)
    End Sub
    Sub EndeSynchronisation(Fps As FRAMES)
        Fenster.Refresh()
        Threading.Thread.Sleep(1000 \ Fps)
    End Sub
    Sub LöscheBild(Nr%, A As Boolean)
        Bilder.Remove(Nr)
    End Sub
    Sub DeAktiviere(F As Form, A As Boolean, B As Boolean)
        Puffer.Dispose()
    End Sub
End Class
Class MKANIM
    Private Bilder As List(Of Object), Dauer%, Durchlauf%
    ' Werte: 16 frames up to the first 0, passes per frame, step 1, repeat True.
    Sub SetzeAnimaton(ParamArray Werte As Object())
        Bilder = Werte.Take(16).TakeWhile(Function(W) W <> 0).ToList()
        Dauer = Werte(16)
    End Sub
    Function AnimiereObject(A As Boolean) As Byte
        Durchlauf += 1
        Return Bilder((Durchlauf - 1) \ Dauer Mod Bilder.Count)
    End Function
End Class
End Namespace
