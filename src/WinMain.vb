' Opens a form, ties the drawing component to it, loads image 1 and sets animation 1. Each loop
' pass draws between BeginSynchronisation and EndeSynchronisation until Escape; cleanup reverses
' setup.
Option Strict On

Imports UserDefault.cUserDefault
Imports UserDefault.MKDRAW
Imports System.Windows.Forms
Imports MK_Basic_Compiler.TEXTDRUCK

Module WinMain

    'Defaultkomponente 
    Public MYUSER As New cUserDefault
    Public MyDeviceLoost As Boolean

    <STAThread>
    Sub Main()

        ' End terminates the process once MyOnEventUser returns, after its cleanup.
        MyOnEventUser()
        End

    End Sub

    Sub MyOnEventUser()

        MYUSER.ShowDirectX2DForm()

        MYUSER.MYMK2DDRAW.Aktiviere(MYUSER.GetDirectX2DForm, True, False)
        MYUSER.MYMK2DDRAW.LeseBild(1, "Sprite.BMP", True)

        MYUSER.MYMK2DANIM.SetzeAnimaton(1, 2, 0, 0, 0, 0, 0, 0, 0, 0, _
                                           0, 0, 0, 0, 0, 0, 10, 1, True)
          
        Dim AnimWert As Byte

        Dim QUIT As Boolean

        Do

            ' Escape only sets the flag; the rest of this pass still draws before the
            ' loop exits.
            If MYUSER.GetKeyAsci = Keys.Escape Then QUIT = True


            MYUSER.MYMK2DDRAW.BeginSynchronisation()


            ' AnimiereObject's result picks the sprite frame below.
            AnimWert = MYUSER.MYMK2DANIM.AnimiereObject(False)


            Select Case AnimWert


                ' Both cases differ only in the fifth argument, 32 for value 1 and 64 for value 2;
                ' any other value draws no sprite that pass.
                Case 1

                    MYUSER.MYMK2DDRAW.KopiereBild(1, 50, 50, 32, 0, 32, 32, True)
                Case 2
                    MYUSER.MYMK2DDRAW.KopiereBild(1, 50, 50, 64, 0, 32, 32, True)
            End Select

            MYUSER.MYMK2DDRAW.FontText(0, 5, "Hello Engine World", True, True)


            MYUSER.MYMK2DDRAW.EndeSynchronisation(FRAMES.FPS60)


        Loop Until QUIT = True

        ' Image 1 is freed before drawing is deactivated and the form deleted.
        MYUSER.MYMK2DDRAW.LöscheBild(1, True)

        MYUSER.MYMK2DDRAW.DeAktiviere(MYUSER.GetDirectX2DForm, True, False)

        MYUSER.DeleteDirectX2DForm()


    End Sub

End Module
