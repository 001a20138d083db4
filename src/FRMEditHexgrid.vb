''' <summary>
''' Edits the hex grid's display options live: `init` receives an options object, keeps a `CopyMe`
''' snapshot, fills the controls from it, and then each control event writes its value straight into
''' that same object and redraws the map through `vEineMap.vRefresh`. Changes that alter the
''' numbering (the style radio buttons and the start row or column) also rebuild the hex names with
''' `Projekt.Make_HexNames` before redrawing. OK keeps the applied edits and flags the project as
''' needing a save. Cancel installs the snapshot as `Projekt.Options` and rebuilds the names. The
''' `bOnLoad` flag keeps the handlers inert until `init` has finished.
''' </summary>
Public Class FRMEditHexgrid

    ''' <summary>
    ''' The object every handler mutates in place, so edits show on the map as soon as they are
    ''' made.
    ''' </summary>
    Public opts As clsOptions
    ''' <summary>
    ''' Snapshot taken by `init` before any handler can run; Cancel restores the project from it.
    ''' </summary>
    Public altopts As clsOptions
    ''' <summary>
    ''' Starts True, so handlers raised before `init` exit early instead of touching `opts`, which
    ''' is still Nothing at that point.
    ''' </summary>
    Public bOnLoad As Boolean = True

    Private Sub CMDok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDok.Click
        Me.Close()
        ' Edits were already written into `opts` by the handlers, so OK only marks the project as
        ' changed.
        Projekt.bHaveToSave()
        vEineMap.vRefresh()
    End Sub

    Private Sub CMDCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDCancel.Click
        ' Cancel swaps in the whole snapshot rather than undoing single edits, and rebuilds names
        ' because style, start row or start column may have changed.
        Projekt.Options = altopts
        Projekt.Make_HexNames()
        Me.Close()
        vEineMap.vRefresh()
    End Sub

    Public Sub init(ByVal _opts As Editor.clsOptions)
        ' Set again here so the value assignments below, which can raise the controls' change
        ' events, do not write back into `opts` or redraw half-loaded settings.
        bOnLoad = True
        ' Ranges are configured before values are loaded. Widths must be at least 0.1, the number
        ' spacing may go down to -100, and start row and column are whole numbers from -1 to 400.
        Me.VBreite_Hexgrid.NumUpDown_Breite.Minimum = 0.1D
        Me.VBreite_Hexgrid.NumUpDown_Breite.Increment = 0.1D
        Me.VBreite_Centerdot.NumUpDown_Breite.Minimum = 0.1D
        Me.VBreite_Centerdot.NumUpDown_Breite.Increment = 0.1D
        Me.VAbstand.NumUpDown_Breite.Minimum = -100D
        Me.VAbstand.NumUpDown_Breite.Increment = 0.1D
        Me.VStartCol.NumUpDown_Breite.Minimum = -1
        Me.VStartCol.NumUpDown_Breite.Increment = 1
        Me.VStartCol.NumUpDown_Breite.DecimalPlaces = 0
        Me.VStartCol.NumUpDown_Breite.Maximum = 400D
        Me.VStartRow.NumUpDown_Breite.Minimum = -1
        Me.VStartRow.NumUpDown_Breite.Increment = 1
        Me.VStartRow.NumUpDown_Breite.DecimalPlaces = 0
        Me.VStartRow.NumUpDown_Breite.Maximum = 400D
        opts = _opts
        ' The copy is taken before any control is filled, so it holds the settings as they were
        ' when the dialog opened.
        altopts = _opts.CopyMe
        VFarbCMDTopBorder.Farbe = opts.opt_TopBorderColor
        VFarbCMDLeftBorderColor.Farbe = opts.opt_LeftBorderColor
        VFarbCMD_Hexnumber.Farbe = opts.opt_HexNumberColor
        VFont_Hexnumbers.Schriftart = opts.opt_HexNumberFont
        VAbstand.Breite = opts.opt_HexNumberAbstand
        VStartRow.Breite = opts.opt_HexNumberStartRow
        VStartCol.Breite = opts.opt_HexNumberStartCol
        ' Hexgrid Breite, Farbe
        VFarbCMD_Hexgrid.Farbe = opts.opt_HexGridColor
        VBreite_Hexgrid.Breite = opts.opt_HexGridWidth
        ' Centerdots
        VFarbCMD_Centerdot.Farbe = opts.opt_centerdotColor
        VBreite_Centerdot.Breite = opts.opt_centerdotWidth
        ' Hexnumbers
        Select Case opts.opt_HexNumberStyle
            Case Is = eHexNumberStyle.BuchstabenUndNummern
                RBCharsAndNumbers.Checked = True
            Case Is = eHexNumberStyle.NummernMitBlank
                RBNumbersWithBlank.Checked = True
            Case Is = eHexNumberStyle.NummernMitPunkt
                RBNummernMitPunkt.Checked = True
            Case Is = eHexNumberStyle.NummernOhnePunkt
                RBNumbers.Checked = True
        End Select
        ' From here on, control events are applied to `opts`.
        bOnLoad = False
        vEineMap.vRefresh()
    End Sub

    Private Sub VFarbCMDTopBorder_CMDFarbeClick() Handles VFarbCMDTopBorder.CMDFarbeClick
        If bOnLoad Then Exit Sub
        opts.opt_TopBorderColor = VFarbCMDTopBorder.Farbe
        ' The stored color and the pen built from it are updated together so they stay in step.
        opts.opt_TopBorderPen.Color = opts.opt_TopBorderColor
        vEineMap.vRefresh()
    End Sub

    Private Sub VFarbCMDLeftBorderColor_CMDFarbeClick() Handles VFarbCMDLeftBorderColor.CMDFarbeClick
        If bOnLoad Then Exit Sub
        opts.opt_LeftBorderColor = VFarbCMDLeftBorderColor.Farbe
        opts.opt_LeftBorderPen.Color = opts.opt_LeftBorderColor
        vEineMap.vRefresh()
    End Sub

    Private Sub VFarbCMD_centerdot_CMDFarbeClick() Handles VFarbCMD_Centerdot.CMDFarbeClick
        If bOnLoad Then Exit Sub
        opts.opt_centerdotColor = VFarbCMD_Centerdot.Farbe
        opts.opt_centerdotBrush.Color = opts.opt_centerdotColor
        vEineMap.vRefresh()
    End Sub

    Private Sub VBreite_centerdot_Breite_ValueChanged() Handles VBreite_Centerdot.Breite_ValueChanged
        If bOnLoad Then Exit Sub
        opts.opt_centerdotWidth = VBreite_Centerdot.Breite
        vEineMap.vRefresh()
    End Sub


    Private Sub VFarbCMD_Hexgrid_CMDFarbeClick() Handles VFarbCMD_Hexgrid.CMDFarbeClick
        If bOnLoad Then Exit Sub
        opts.opt_HexGridColor = VFarbCMD_Hexgrid.Farbe
        opts.opt_HexGridPen.Color = opts.opt_HexGridColor
        vEineMap.vRefresh()
    End Sub

    Private Sub VBreite_Hexgrid_Breite_ValueChanged() Handles VBreite_Hexgrid.Breite_ValueChanged
        If bOnLoad Then Exit Sub
        opts.opt_HexGridWidth = VBreite_Hexgrid.Breite
        ' The pen width follows the stored width, just as the pen color follows the stored color.
        opts.opt_HexGridPen.Width = opts.opt_HexGridWidth
        vEineMap.vRefresh()
    End Sub


    Private Sub VFarbCMD_Hexnumber_CMDFarbeClick() Handles VFarbCMD_Hexnumber.CMDFarbeClick
        If bOnLoad Then Exit Sub
        opts.opt_HexNumberColor = VFarbCMD_Hexnumber.Farbe
        opts.opt_HexNumberBrush.Color = opts.opt_HexNumberColor
        vEineMap.vRefresh()
    End Sub

    Private Sub VFont_Hexnumbers_Font_Changed() Handles VFont_Hexnumbers.Font_Changed
        If bOnLoad Then Exit Sub
        ' A font change also reapplies the number color to the brush before storing the new font.
        opts.opt_HexNumberBrush.Color = opts.opt_HexNumberColor
        opts.opt_HexNumberFont = VFont_Hexnumbers.Schriftart
        vEineMap.vRefresh()
    End Sub

    Private Sub RBNumbers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBNumbers.CheckedChanged
        If bOnLoad Then Exit Sub
        ' `CheckedChanged` fires both for the button being cleared and for the one being set. Only
        ' the newly checked button acts, so the names are rebuilt once per switch.
        If RBNumbers.Checked Then
            opts.opt_HexNumberStyle = eHexNumberStyle.NummernOhnePunkt
            Projekt.Make_HexNames()
            vEineMap.vRefresh()
        End If
    End Sub

    Private Sub RBNummernMitPunkt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBNummernMitPunkt.CheckedChanged
        If bOnLoad Then Exit Sub
        If RBNummernMitPunkt.Checked Then
            opts.opt_HexNumberStyle = eHexNumberStyle.NummernMitPunkt
            Projekt.Make_HexNames()
            vEineMap.vRefresh()
        End If
    End Sub

    Private Sub RBNumbersWithBlank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBNumbersWithBlank.CheckedChanged
        If bOnLoad Then Exit Sub
        If RBNumbersWithBlank.Checked Then
            opts.opt_HexNumberStyle = eHexNumberStyle.NummernMitBlank
            Projekt.Make_HexNames()
            vEineMap.vRefresh()
        End If
    End Sub

    Private Sub RBCharsAndNumbers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBCharsAndNumbers.CheckedChanged
        If bOnLoad Then Exit Sub
        If RBCharsAndNumbers.Checked Then
            opts.opt_HexNumberStyle = eHexNumberStyle.BuchstabenUndNummern
            Projekt.Make_HexNames()
            vEineMap.vRefresh()
        End If
    End Sub

    Private Sub VAbstand_Breite_ValueChanged() Handles VAbstand.Breite_ValueChanged
        If bOnLoad Then Exit Sub
        ' Spacing changes only the drawing, so unlike start row and column it needs no name
        ' rebuild.
        opts.opt_HexNumberAbstand = VAbstand.Breite
        vEineMap.vRefresh()
    End Sub

    Private Sub VStartCol_Breite_ValueChanged() Handles VStartCol.Breite_ValueChanged
        If bOnLoad Then Exit Sub
        opts.opt_HexNumberStartCol = VStartCol.Breite
        ' The start column shifts every hex's number, so the names are rebuilt before the redraw.
        ' For example, changing it from 1 to 0 renumbers every column.
        Projekt.Make_HexNames()
        vEineMap.vRefresh()
    End Sub

    Private Sub VStartRow_Breite_ValueChanged() Handles VStartRow.Breite_ValueChanged
        If bOnLoad Then Exit Sub
        opts.opt_HexNumberStartRow = VStartRow.Breite
        Projekt.Make_HexNames()
        vEineMap.vRefresh()
    End Sub

End Class
