' Layers that draw fixed map decorations, each shown only when a project option is set: the map
' border, hex centre dots, hex numbers and the hex grid. Apart from the border layer, each layer
' only sets its display name and hands drawing to the project, passing the pen, brush or font
' stored in the options.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports Editor.Functions

<Serializable()> Public Class clsRandLayer
    Inherits vItem


    Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)

        ' Nothing is drawn unless the border option is on.
        If Not [Global].Projekt.Options.opt_bMitRand Then Return


        ' The horizontal lines run from MinPoint.X to MaxPoint.X at y = 0 and at y = MaxPoint.Y,
        ' both with the top border pen.
        gr.DrawLine([Global].Projekt.Options.opt_TopBorderPen, [Global].Projekt.MinPoint.X, 0, [Global].Projekt.MaxPoint.X, 0)
        gr.DrawLine([Global].Projekt.Options.opt_TopBorderPen, [Global].Projekt.MinPoint.X, [Global].Projekt.MaxPoint.Y, [Global].Projekt.MaxPoint.X, [Global].Projekt.MaxPoint.Y)
        ' Each vertical line sits X_RandBreite - fHalbeRandBreite inside its side and stops
        ' fHalbeRandBreite short of the top and bottom. With MaxPoint.X 500, fHalbeRandBreite 2
        ' and X_RandBreite 10, the right line lands at x = 492 and the left one at MinPoint.X + 8.
        gr.DrawLine([Global].Projekt.Options.opt_LeftBorderPen, [Global].Projekt.MaxPoint.X + [Global].Projekt.fHalbeRandBreite - [Global].Projekt.X_RandBreite, [Global].Projekt.fHalbeRandBreite, [Global].Projekt.MaxPoint.X + [Global].Projekt.fHalbeRandBreite - [Global].Projekt.X_RandBreite, [Global].Projekt.MaxPoint.Y - [Global].Projekt.fHalbeRandBreite)
        gr.DrawLine([Global].Projekt.Options.opt_LeftBorderPen, [Global].Projekt.MinPoint.X - [Global].Projekt.fHalbeRandBreite + [Global].Projekt.X_RandBreite, [Global].Projekt.fHalbeRandBreite, [Global].Projekt.MinPoint.X - [Global].Projekt.fHalbeRandBreite + [Global].Projekt.X_RandBreite, [Global].Projekt.MaxPoint.Y - [Global].Projekt.fHalbeRandBreite)

    End Sub


    Public Overrides Function CopyMe() As vItem

    End Function

End Class


<Serializable()> Public Class clsHexCenterdotLayer
    Inherits vItem

    Public Sub New()
        sName = "Centerdots"
    End Sub
    Public Overrides Function CopyMe() As vItem

    End Function

    Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)
        ' The dot size is taken from opt_centerdotWidth and the fill from opt_centerdotBrush.
        If Projekt.Options.opt_bShowCenterDots Then
            Projekt.DrawHexCenterDots(gr, Projekt.Options.opt_centerdotBrush, Projekt.Options.opt_centerdotWidth)
        End If
    End Sub
End Class


<Serializable()> _
    Public Class clsHexNumberLayer
    Inherits vItem

    Public Sub New()
        sName = "Hex-Numbers"

    End Sub

    Public Overrides Function CopyMe() As vItem

    End Function

    Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)
        If Projekt.Options.opt_bShowHexNumbers Then
            ' Numbers are drawn with the font and brush stored in the options.
            Projekt.DrawHexNumbers(gr, Projekt.Options.opt_HexNumberFont, Projekt.Options.opt_HexNumberBrush)
        End If
    End Sub

End Class

<Serializable()> _
    Public Class clsHexGridLayer
    Inherits vItem

    Public Sub New()
        sName = "Hex Grid"
    End Sub
    Public Overrides Function CopyMe() As vItem

    End Function

    Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)
        If Projekt.Options.opt_bShowHexGrid Then
            Projekt.DrawHexGrid(gr, Projekt.Options.opt_HexGridPen)
        End If
    End Sub
End Class
