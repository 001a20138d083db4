' Control whose init turns on double buffering and user-only painting, so drawing happens
' off-screen without flicker.
Option Strict On
Option Explicit On
Public Class vBild

    Public Sub init()

        DoubleBuffered = True
        SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                 ControlStyles.DoubleBuffer Or _
                 ControlStyles.UserPaint, True)

        UpdateStyles()

    End Sub
End Class
