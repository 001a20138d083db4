''' <summary>
''' A dialog that previews how a chosen terrain would look on the currently selected hexes. init
''' must run before the form is shown. It finds the selection's bounding box in map coordinates and
''' its column and row range. It then sizes Bild1 to that box times the magnification factor and
''' labels it. Bild1_Paint fills the background and shifts and scales the drawing so the box fills
''' the control. It draws each hex with the active terrain, then the overlay layers chosen by the
''' check boxes. Each check box or list change only triggers a repaint.
''' </summary>
Public Class FRMTerrainSelect

    ''' <summary>
    ''' Read by Bild1_Paint to decide which overlay layers are drawn.
    ''' </summary>
    Public bMitHexsides, bMitRoads, bMitSecondaryRoads, bMitCenterdots, bMitHexgrid As Boolean
    Dim sPicName As String

    Dim changeColor As Color
    Dim BildVergrößerungsFaktor As Integer
    ''' <summary>
    ''' Left and top edge of the selection's bounding box; the paint transform moves this point to
    ''' the control's origin.
    ''' </summary>
    Private l, t As Single
    Private target_left As Single
    Private target_top As Single
    Private b, r As Single

    Private BMPWidth, BMPHeight, BMPLeft, BMPTop As Integer
    ''' <summary>
    ''' Smallest (s0, z0) and largest (s1, z1) column and row of the selection, used only for the
    ''' label.
    ''' </summary>
    Private s0, z0, s1, z1 As Long
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMTerrainSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub


    Public Sub init(ByRef Liste As vListe)
        ' Defaults to Cancel, so closing the window any other way than OK reports a cancel.
        DialogResult = Windows.Forms.DialogResult.Cancel
        VListViewSelect1.init(Liste)
        changeColor = Projekt.Options.opt_PictureChangeColor
        BildVergrößerungsFaktor = Projekt.Options.opt_BildVergrößerungsFaktor

        l = 100000000
        t = 100000000

        s0 = 99999999
        z0 = 99999999

        ' l, t, s0 and z0 start high so the first hex sets the minimum. r, b, s1 and z1 start at
        ' zero and become the right and bottom edges, not sizes.
        For Each Hex As clsHex In tSelectedHex
            If l > Hex.RectangleF.Left Then l = Hex.RectangleF.Left
            If t > Hex.RectangleF.Top Then t = Hex.RectangleF.Top
            If r < Hex.Xobenlinks.X + Hex.RectangleF.Width Then r = Hex.Xobenlinks.X + Hex.RectangleF.Width
            If b < Hex.XuntenRechts.Y Then b = Hex.XuntenRechts.Y
            If s0 > Hex.fnr_Spalte Then s0 = Hex.fnr_Spalte
            If z0 > Hex.fnr_Zeile Then z0 = Hex.fnr_Zeile
            If s1 < Hex.fnr_Spalte Then s1 = Hex.fnr_Spalte
            If z1 < Hex.fnr_Zeile Then z1 = Hex.fnr_Zeile
        Next

        ' Widens the box by half the grid width on every side, so lines drawn along the outer hex
        ' edges still fit inside it.
        If ProgrammOverlayModus = ProgOverlayModus.TopLayerModus Then
            l = l - Projekt.Options.opt_HexGridWidth / 2
            t = t - Projekt.Options.opt_HexGridWidth / 2
            r = r + Projekt.Options.opt_HexGridWidth / 2
            b = b + Projekt.Options.opt_HexGridWidth / 2
        End If

        ' The label names the hexes at (smallest column, smallest row) and (largest column,
        ' largest row). For an irregular selection these corner hexes need not be selected
        ' themselves.
        If s1 <> s0 Or z1 <> z0 Then
            sPicName = " Hex " & Projekt.m_HexFeld(s0, z0).sName & " - " & Projekt.m_HexFeld(s1, z1).sName
        Else
            sPicName = " Hex " & Projekt.m_HexFeld(s0, z0).sName
        End If
        LBLsHexName.Text = LBLsHexName.Text + sPicName

        ' CInt rounds before multiplying. For example, r - l = 150.4 with factor 3 gives 150 * 3 =
        ' 450 pixels.
        BMPWidth = CInt(r - l) * BildVergrößerungsFaktor
        BMPHeight = CInt(b - t) * BildVergrößerungsFaktor
        ' An oversized preview empties the selection and returns before Bild1 is resized.
        If BMPWidth > 4000 Or BMPHeight > 4000 Then
            tSelectedHex.Clear()
            MsgBox("cant process that.  select less hex or less distance between", MsgBoxStyle.Critical, "not possible")
            Return
        End If
        Bild1.Width = BMPWidth
        Bild1.Height = BMPHeight
        Bild1.Invalidate()

    End Sub


    Private Sub Bild1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Bild1.Paint
        Dim g As Graphics = e.Graphics

        Dim _b As New SolidBrush(changeColor)
        ' Filled before any transform is set, so the size is in control pixels and covers the
        ' whole preview.
        g.FillRectangle(_b, 0, 0, BMPWidth, BMPHeight)
        _b.Dispose()

        ' Each transform is prepended, so the translation acts first. With l = 20, t = 10 and
        ' factor 3, the map point (25, 10) lands at (15, 0).
        g.ScaleTransform(BildVergrößerungsFaktor, BildVergrößerungsFaktor)
        g.TranslateTransform(0 - l, 0 - t)

        ' This one list entry paints the hexes white instead of with terrain.
        If tEditWithTerrainList.ActivItem.sName = "Leave it blank" Then
            For Each Hex As ClsHex In tSelectedHex
                Hex.DrawWhite(g)
            Next
        Else
            For Each Hex As ClsHex In tSelectedHex
                Hex.DrawTerrain(g, tEditWithTerrainList.ActivItem)
            Next
        End If

        ' The layers are drawn after the terrain so they sit on top of it. The hex grid comes
        ' last.
        If bMitHexsides Then Projekt.LayerHexSides.Draw(g)
        If bMitSecondaryRoads Then Projekt.LayerStreets2.Draw(g)
        If bMitRoads Then Projekt.LayerStreets.Draw(g)
        If bMitCenterdots Then Projekt.HexCenterdotLayer.Draw(g)
        If bMitHexgrid Then Projekt.HexGridLayer.Draw(g)

    End Sub

    Private Sub CMDBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.OK
        tEditWithTerrainList.Clear()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Like the other check box handlers, this only stores the flag and repaints.
    ''' </summary>
    Private Sub CHKHexsides_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKHexsides.CheckedChanged
        bMitHexsides = CHKHexsides.Checked
        Bild1.Invalidate()

    End Sub
    Private Sub CHKRoads_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKRoads.CheckedChanged
        bMitRoads = CHKRoads.Checked
        Bild1.Invalidate()

    End Sub
    Private Sub CHKSecondaryRoads_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKSecondaryRoads.CheckedChanged
        bMitSecondaryRoads = CHKSecondaryRoads.Checked
        Bild1.Invalidate()

    End Sub
    Private Sub CHKCenterdots_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKCenterdots.CheckedChanged
        bMitCenterdots = CHKCenterdots.Checked
        Bild1.Invalidate()

    End Sub

    Private Sub CHKHexgrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKHexgrid.CheckedChanged
        bMitHexgrid = CHKHexgrid.Checked
        Bild1.Invalidate()

    End Sub

    ''' <summary>
    ''' Repaints so Bild1_Paint draws with the current active terrain item.
    ''' </summary>
    Private Sub VListViewSelect1_vActivChanged(ByRef ev As vItem) Handles VListViewSelect1.vActivChanged
        Bild1.Invalidate()
    End Sub

End Class
