' Handles the main form's editing events: deleting, creating and reordering roads and hexside
' terrains in their list views, mapping a map selection back to its list entry, and the menu,
' zoom, rotation and random-walk controls. Many handlers write straight into Projekt or into
' form-level flags that other code reads, then have VMap1 redraw. Deleting a road or hexside scans
' every hex in Projekt.tHex, swaps matching references for the project's null placeholder,
' rebuilds the drawing paths and repaints. The shared bOnEvent flag keeps handlers that set each
' other's controls from re-entering, and bOnLoad blocks several actions while a project is
' loading.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class FRMMain
    Inherits System.Windows.Forms.Form

#Region "Street"

    Private Sub VBreite_Street_Breite_ValueChanged() Handles VBreite_Street.Breite_ValueChanged
        ' Keeps the secondary road width at no more than twice the primary width. For example,
        ' with a primary width of 3 and a secondary width of 8, the secondary value is cut back to
        ' 6; a secondary width of 5 is left alone.
        If VBreite_Street2.NumUpDown_Breite.Value > (2 * VBreite_Street.NumUpDown_Breite.Value) Then
            VBreite_Street2.NumUpDown_Breite.Value = 2 * VBreite_Street.NumUpDown_Breite.Value
        End If
    End Sub

    ''' <summary>
    ''' A reorder in the primary road list changes the drawing order, so the whole map is redrawn.
    ''' </summary>
    Private Sub VListViewStreet_vUpDown_Changed() Handles VListViewStreet.vUpDown_Changed
        VMap1.vRefresh()
    End Sub

    Private Sub VListViewStreet2_vUpDown_Changed() Handles VListViewStreet2.vUpDown_Changed
        VMap1.vRefresh()
    End Sub

    ''' <summary>
    ''' Called by the list view before it removes a road; the handler reports through the ByRef
    ''' bOkDelete whether removal may go ahead. The road is deleted only after every hex slot that
    ''' points at it has been redirected to Projekt.nullStreet.
    ''' </summary>
    Private Sub VListViewStreet_vActivDelete(ByRef ev As Editor.vItem, ByRef bOkDelete As Boolean) Handles VListViewStreet.vActivDelete
        Dim _Street As clsStreet
        Dim _Hex As clsHex
        Dim _Number As Integer

        _Street = CType(ev, clsStreet)
        ' The count checks only the S, SW and SO slots of each hex, while the clearing loop below
        ' also resets the N, NW and NO slots. A hex holding the road on two sides adds 2.
        For Each _Hex In Projekt.tHex
            If _Hex.S_Street Is _Street Then _Number += 1
            If _Hex.SW_Street Is _Street Then _Number += 1
            If _Hex.SO_Street Is _Street Then _Number += 1
        Next

        If _Number > 0 Then
            Dim header As String = "Delete Road: '" & ev.sName & "' "
            ' Str puts a leading space before a non-negative number, so the message reads like " 5
            ' 'Road' will be removed...".
            Dim msg As String = Str(_Number) & " '" & ev.sName & "' will be removed from the Map"
            Dim q As String = "Do you really want to delete '" & ev.sName & "' ?"
            ' If the user declines, bOkDelete keeps the value the caller passed in, and no hex is
            ' changed.
            If Frage(header, msg, q) Then
                For Each _Hex In Projekt.tHex
                    If _Hex.S_Street Is _Street Then _Hex.S_Street = Projekt.nullStreet
                    If _Hex.SW_Street Is _Street Then _Hex.SW_Street = Projekt.nullStreet
                    If _Hex.SO_Street Is _Street Then _Hex.SO_Street = Projekt.nullStreet

                    If _Hex.N_Street Is _Street Then _Hex.N_Street = Projekt.nullStreet
                    If _Hex.NW_Street Is _Street Then _Hex.NW_Street = Projekt.nullStreet
                    If _Hex.NO_Street Is _Street Then _Hex.NO_Street = Projekt.nullStreet
                Next
                bOkDelete = True
                ' The road's drawing path is rebuilt after its references are cleared, so it no
                ' longer includes the removed segments. Only the picture box is invalidated here,
                ' where the hexside delete calls vRefresh.
                Projekt.make_oneStreetPath(_Street)
                VMap1.Bild1.Invalidate()
            End If
        Else
            ' When none of the counted slots use the road, deletion is approved without a prompt
            ' and no hex slot is touched.
            bOkDelete = True

        End If

    End Sub

    ''' <summary>
    ''' Same flow as the primary road delete, but it works on the *_Street2 slots and rebuilds the
    ''' path with make_oneStreet2Path.
    ''' </summary>
    Private Sub VListViewStreet2_vActivDelete(ByRef ev As Editor.vItem, ByRef bOkDelete As Boolean) Handles VListViewStreet2.vActivDelete
        Dim _Street As clsStreet
        Dim _Hex As clsHex
        Dim _Number As Integer

        _Street = CType(ev, clsStreet)
        For Each _Hex In Projekt.tHex
            If _Hex.S_Street2 Is _Street Then _Number += 1
            If _Hex.SW_Street2 Is _Street Then _Number += 1
            If _Hex.SO_Street2 Is _Street Then _Number += 1
        Next

        If _Number > 0 Then
            Dim header As String = "Delete Road: '" & ev.sName & "' "
            Dim msg As String = Str(_Number) & " '" & ev.sName & "' will be removed from the Map"
            Dim q As String = "Do you really want to delete '" & ev.sName & "' ?"
            If Frage(header, msg, q) Then
                For Each _Hex In Projekt.tHex
                    If _Hex.S_Street2 Is _Street Then _Hex.S_Street2 = Projekt.nullStreet
                    If _Hex.SW_Street2 Is _Street Then _Hex.SW_Street2 = Projekt.nullStreet
                    If _Hex.SO_Street2 Is _Street Then _Hex.SO_Street2 = Projekt.nullStreet

                    If _Hex.N_Street2 Is _Street Then _Hex.N_Street2 = Projekt.nullStreet
                    If _Hex.NW_Street2 Is _Street Then _Hex.NW_Street2 = Projekt.nullStreet
                    If _Hex.NO_Street2 Is _Street Then _Hex.NO_Street2 = Projekt.nullStreet
                Next
                bOkDelete = True
                Projekt.make_oneStreet2Path(_Street)
                VMap1.Bild1.Invalidate()
            End If
        Else
            bOkDelete = True

        End If

    End Sub

    ''' <summary>
    ''' Creates a road with the default name "Road" and adds its g member to tStreets, which the
    ''' primary list shows. No hex uses it until it is painted.
    ''' </summary>
    Private Sub VListViewStreet_vNoActivNew() Handles VListViewStreet.vNoActivNew
        Dim _Street As New clsStreet
        _Street.sName = "Road"
        Projekt.tStreets.Add(_Street.g)
    End Sub
    ''' <summary>
    ''' Same as the primary version, but the new road's g goes into tStreets2 for the secondary
    ''' list.
    ''' </summary>
    Private Sub VListViewStreet2_vNoActivNew() Handles VListViewStreet2.vNoActivNew
        Dim _Street As New clsStreet
        _Street.sName = "Road"
        Projekt.tStreets2.Add(_Street.g)
    End Sub

#End Region

#Region "Hexside"
    Private Sub VListViewHexside_vUpDown_Changed() Handles VListViewHexside.vUpDown_Changed
        VMap1.vRefresh()
    End Sub

    ''' <summary>
    ''' Mirrors the road delete for hexside terrains. References are replaced with
    ''' Projekt.nullHexside, all hexside paths are rebuilt at once by make_HexsidePath, and the map
    ''' is fully refreshed.
    ''' </summary>
    Private Sub VListViewHexside_vActivDelete(ByRef ev As Editor.vItem, ByRef bOkDelete As Boolean) Handles VListViewHexside.vActivDelete
        Dim _Hexside As clsHexsideTerrain
        Dim _Hex As clsHex
        Dim _Number As Integer

        _Hexside = CType(ev, clsHexsideTerrain)
        For Each _Hex In Projekt.tHex
            If _Hex.S_HexSide Is _Hexside Then _Number += 1
            If _Hex.SW_HexSide Is _Hexside Then _Number += 1
            If _Hex.SO_HexSide Is _Hexside Then _Number += 1
        Next

        If _Number > 0 Then
            Dim header As String = "Delete Hexside: '" & ev.sName & "' "
            Dim msg As String = Str(_Number) & " '" & ev.sName & "' Hexsides will be removed from the Map"
            Dim q As String = "Do you really want to delete '" & ev.sName & "' ?"
            If Frage(header, msg, q) Then
                For Each _Hex In Projekt.tHex
                    If _Hex.S_HexSide Is _Hexside Then _Hex.S_HexSide = Projekt.nullHexside
                    If _Hex.SW_HexSide Is _Hexside Then _Hex.SW_HexSide = Projekt.nullHexside
                    If _Hex.SO_HexSide Is _Hexside Then _Hex.SO_HexSide = Projekt.nullHexside

                    If _Hex.N_HexSide Is _Hexside Then _Hex.N_HexSide = Projekt.nullHexside
                    If _Hex.NW_HexSide Is _Hexside Then _Hex.NW_HexSide = Projekt.nullHexside
                    If _Hex.NO_HexSide Is _Hexside Then _Hex.NO_HexSide = Projekt.nullHexside
                Next
                bOkDelete = True
                Projekt.make_HexsidePath()
                VMap1.vRefresh()
            End If
        Else
            bOkDelete = True

        End If

    End Sub

    ''' <summary>
    ''' New hexside terrains start with the name "Wall" and are added through their g member.
    ''' </summary>
    Private Sub VListViewHexside_vNoActivNew() Handles VListViewHexside.vNoActivNew
        Dim _Hexside As New clsHexsideTerrain
        _Hexside.sName = "Wall"
        Projekt.tHexSides.Add(_Hexside.g)
    End Sub

#End Region

    Private Sub CMDTrans0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDTrans0.CheckedChanged
        ' CheckedChanged fires for unchecking as well as checking, so only the control that became
        ' checked calls makeTransparent. The bOnEvent guard stops the call from re-entering these
        ' handlers if it changes other controls' state.
        If bOnEvent Or bOnLoad Then Exit Sub
        bOnEvent = True
        If CMDTrans0.Checked Then Projekt.makeTransparent(0)
        bOnEvent = False
    End Sub

    Private Sub CMDTrans1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDTrans1.CheckedChanged
        If bOnEvent Or bOnLoad Then Exit Sub
        bOnEvent = True
        If CMDTrans1.Checked Then Projekt.makeTransparent(1)
        bOnEvent = False
    End Sub

    Private Sub CMDTrans2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDTrans2.CheckedChanged
        If bOnEvent Or bOnLoad Then Exit Sub
        bOnEvent = True
        If CMDTrans2.Checked Then Projekt.makeTransparent(2)
        bOnEvent = False
    End Sub

    Private Sub CMDTrans3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDTrans3.CheckedChanged
        If bOnEvent Or bOnLoad Then Exit Sub
        bOnEvent = True
        If CMDTrans3.Checked Then Projekt.makeTransparent(3)
        bOnEvent = False
    End Sub

    Private Sub CMDTrans4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDTrans4.CheckedChanged
        If bOnEvent Or bOnLoad Then Exit Sub
        bOnEvent = True
        If CMDTrans4.Checked Then Projekt.makeTransparent(4)
        bOnEvent = False
    End Sub


    ''' <summary>
    ''' Routes a selection made on the map to the matching list view, based on ProgrammModus. For
    ''' picture and text overlays the lists hold the underlying picture or text, so hitItem gets
    ''' vPicture.g or vText.g instead of the overlay. Hexside and street lists get evItem directly.
    ''' </summary>
    Private Sub VMap1_SelectItem(ByVal evItem As Editor.vItem) Handles VMap1.SelectItem
        Select Case ProgrammModus
            Case ProgModus.AnlegeModusPicture
                If Not evItem Is Nothing Then
                    Select Case ProgrammOverlayModus
                        Case ProgOverlayModus.UnderlayModus
                            VListViewUnderlay.hitItem(CType(evItem, clsPictureOverlay).vPicture.g)
                        Case ProgOverlayModus.OverlayModus
                            VListViewOverlay.hitItem(CType(evItem, clsPictureOverlay).vPicture.g)
                        Case ProgOverlayModus.TopLayerModus
                            VListViewTopLayer.hitItem(CType(evItem, clsPictureOverlay).vPicture.g)
                    End Select
                End If
                ' Runs even when evItem is Nothing, so the angle control is always given the
                ' current selection, including none.
                VWinkel_OVERLAY.init(evItem)

            Case ProgModus.AnlegeModusBackground
                If Not evItem Is Nothing Then VListViewBackGround.hitItem(CType(evItem, clsPictureOverlay).vPicture.g)
                VWinkel_Back.init(evItem)
                VPercent_Back.init(evItem)

            Case ProgModus.AnlegeModusText
                If Not evItem Is Nothing Then
                    ' bTopText picks the top-text list or the normal text list for the overlay's
                    ' text.
                    If bTopText Then
                        VListViewTopText.hitItem(CType(evItem, clsTextOverlay).vText.g)
                    Else
                        VListViewText.hitItem(CType(evItem, clsTextOverlay).vText.g)
                    End If
                End If
                VWinkel_TXT.init(evItem)

            Case ProgModus.AnlegeModusHexside
                VListViewHexside.hitItem(evItem)

            Case ProgModus.AnlegeModusStreet
                ' The road list that gets the selection follows ProgrammStreetModus, Primary or
                ' Secondary.
                Select Case ProgrammStreetModus
                    Case ProgStreetModus.Primary
                        Me.VListViewStreet.hitItem(evItem)
                    Case ProgStreetModus.Secondary
                        Me.VListViewStreet2.hitItem(evItem)
                End Select

        End Select
    End Sub


    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        ' Toggles the help panel. The panel is collapsed whenever bOnHelp is False, and MakeHelp
        ' loads the "Show Help" topic in either case.
        bOnHelp = Not bOnHelp
        SplitContainer1.Panel2Collapsed = Not bOnHelp
        MakeHelp("Show Help")
    End Sub


    Private Sub TrackBarZoom_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBarZoom.MouseDown
        ' A right-click resets the zoom to 70, and the ValueChanged handler turns that into a
        ' factor of exactly 1.
        If e.Button = MouseButtons.Right Then TrackBarZoom.Value = 70
    End Sub


    Private Sub TrackBarZoom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarZoom.ValueChanged
        If bOnEvent Then Exit Sub
        bOnEvent = True
        MakeHelp("Zoom")
        ' Converts the slider into a zoom factor, 100 / (Value + 30). For example, 70 gives 1.0,
        ' 20 gives 2.0 and 170 gives 0.5, so a higher slider value gives a smaller factor.
        ' bOnEvent keeps a nested value change from zooming twice.
        VMap1.centerZoomOnHex(100 / (TrackBarZoom.Value + 30))
        bOnEvent = False
    End Sub

    Private Sub ShiftMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftMapToolStripMenuItem.Click
        If bOnLoad Then Exit Sub
        MakeHelp("Shift Map")
        Dim frm As New FRMShift
        frm.ShowDialog()
    End Sub


    Private Sub ClearMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearMapToolStripMenuItem.Click
        If bOnLoad Then Exit Sub
        Projekt.ClearTheMap()
    End Sub


    Private Sub AboutHexDraw10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutHexDraw10ToolStripMenuItem.Click
        Dim frm As New FRMAboutBox
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Same toggle as the help toolbar button, but it does not call MakeHelp.
    ''' </summary>
    Private Sub ShowHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHelpToolStripMenuItem.Click
        bOnHelp = Not bOnHelp
        SplitContainer1.Panel2Collapsed = Not bOnHelp
    End Sub


    ''' <summary>
    ''' Starts a new map, either built from a library file or made from scratch. The dialog is
    ''' filled with the current map's size when a project exists, or with 40 by 30 otherwise. The
    ''' save prompt comes only after the user confirms, and Cancel there leaves the current project
    ''' in place.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Dim frm As New FRMneu
        CHKSelectHex.Checked = False
        tEditWithTerrainList.Clear()
        VMap1.ModeChanged()
        If Projekt Is Nothing = False Then
            ' Projekt stores the last column and row index, so 1 is added for the dialog's counts.
            ' The reverse, minus 1, happens when the values are written back.
            frm.NUD_Spalten.Value = Projekt.fnr_Kartenbreite + 1
            frm.NUD_Zeilen.Value = Projekt.fnr_Kartenhöhe + 1
            frm.NUDHexInMillimeter.Value = Projekt.fHexgrößeMM
        Else
            frm.NUD_Spalten.Value = 40
            frm.NUD_Zeilen.Value = 30
        End If
        frm.ShowDialog()
        If frm.bOK Then
            If FrageSaveProjekt() = MsgBoxResult.Cancel Then Exit Sub
            If frm.bLoadLibrary Then
                VMap1.bOnLoad = True
                ' Changes to the program's drive and folder, then into its Libraries subfolder, so
                ' that the library file name resolves there. The working folder is restored to
                ' sPfad after loading.
                ChDrive(sDrive)
                ChDir(sPfad)
                ChDir(sPfad & "\Libraries")
                LoadProjekt(frm.sLibraryFile)
                ChDir(sPfad)
                ' The library's map is cleared to the requested size, keeping what the library
                ' loaded apart from the hexes. sFilename is blanked so the project no longer
                ' carries the library's file name.
                Projekt.ClearMap(frm.nSpalten - 1, frm.nZeilen - 1)
                Projekt.sFilename = ""
                Init()
                Projekt.bHaveToSave()
                makeMyName()
            Else
                VMap1.bOnLoad = True
                Dim frmLoad As New FRMLoading
                ' The progress form is set up for 3 steps, matching the three Pro calls below.
                frmLoad.init("New Map ", 3)
                frmLoad.Show()
                frmLoad.Pro("Clean up... ", 1)
                ' The old project is released and collected before the new one is built. DoEvents
                ' lets the progress form repaint between steps.
                Projekt = Nothing
                GC.Collect()
                DoEvents()

                frmLoad.Pro("Create... ", 1)
                Projekt = New clsProjekt(frm.nSpalten - 1, frm.nZeilen - 1, frm.fHexSize, frm.fHexSizeMM, frm.cGrundFarbe)
                Projekt.Options.SetDefaultOptions()
                Projekt.sName = sAuthor
                Projekt.bHaveToSave()
                DoEvents()


                frmLoad.Pro("Initialise... ", 1)
                Init()
                Projekt.bHaveToSave()
                frmLoad.Beenden()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resizes the map and hexes in place, using the values entered in the same dialog used for a
    ''' new map.
    ''' </summary>
    Private Sub SizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SizeToolStripMenuItem.Click
        If bOnLoad Then Exit Sub
        MakeHelp("Size Map")
        Dim frm As New FRMneu
        frm.Text = "Size"
        frm.NUD_Spalten.Value = Projekt.fnr_Kartenbreite + 1
        frm.NUD_Zeilen.Value = Projekt.fnr_Kartenhöhe + 1
        frm.NUDHexInMillimeter.Value = Projekt.fHexgrößeMM
        frm.ShowDialog()
        If frm.bOK Then
            ' The old hex size is kept so HexGrößeÄndern can scale by the ratio. For example,
            ' going from 50 to 75 passes 1.5.
            Dim fAlteHexgröße As Single = Projekt.fHexgröße
            Projekt.fHexgröße = frm.fHexSize
            Projekt.fHexgrößeMM = frm.fHexSizeMM
            Projekt.fnr_Kartenbreite = frm.nSpalten - 1
            Projekt.fnr_Kartenhöhe = frm.nZeilen - 1
            ' makeecken is called with the new size before the map and hex resizing calls. Print
            ' ranges are switched off, and the map and minimap are rebuilt afterwards.
            Projekt.makeecken(Projekt.fHexgröße)
            Projekt.KartenGrößeÄndern()
            Projekt.HexGrößeÄndern(Projekt.fHexgröße / fAlteHexgröße, 0, 0)
            PrintRangesToolStripMenuItem.Checked = False
            VMap1.init()
            VMiniMap1.update_Karte()
        End If
    End Sub

    Private Sub OrderHexDraw10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderHexDraw10ToolStripMenuItem.Click
        Dim sOrderURL As String = ""

        ' Gets the order address from regGetBuyURL. If that returns an empty string, a built-in
        ' fallback is used, and Process.Start opens it with the system's default handler.
        sOrderURL = regGetBuyURL("Northwind-Tools", "HexDraw", "0")

        If sOrderURL = "" Then
            sOrderURL = "https://www.regnow.com/softsell/nph-softsell.cgi?item=YOUR-ITEM-ID"
        End If
        Process.Start(sOrderURL)
    End Sub

    Private Sub ShowTheManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowTheManualToolStripMenuItem.Click
        Dim sDatei As String = "HexDraw Manual.pdf"
        ' The manual is looked up by a relative name, so the working folder is first changed to
        ' the program's folder. Process.Start opens it with whatever application is associated
        ' with .pdf files.
        ChangeToProgrammDrivePfad()
        If FileExists(sDatei) Then
            Process.Start(sDatei)
        Else
            MsgBox("Can not find HexDraw Manual.pdf", MsgBoxStyle.Information, "HexDraw")
        End If
    End Sub

    ''' <summary>
    ''' Only copies the checkbox into the flag used for random rotation of pictures.
    ''' </summary>
    Private Sub CHKRandomRotation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKRandomRotation.CheckedChanged
        bRandomWinkel = CHKRandomRotation.Checked
    End Sub

    Private Sub CHKoneDegree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKoneDegree.CheckedChanged
        ' CHKoneDegree and CHK60degree are kept as opposites, and bRandom60Winkel follows the
        ' 60-degree box. The bOnEvent guard stops the partner's handler, which fires when its
        ' Checked is set here, from echoing the change back.
        If bOnEvent Then Exit Sub
        bOnEvent = True
        bRandom60Winkel = Not CHKoneDegree.Checked
        CHK60degree.Checked = Not CHKoneDegree.Checked
        bOnEvent = False
    End Sub

    Private Sub CHK60degree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK60degree.CheckedChanged
        If bOnEvent Then Exit Sub
        bOnEvent = True
        bRandom60Winkel = CHK60degree.Checked
        CHKoneDegree.Checked = Not CHK60degree.Checked
        bOnEvent = False
    End Sub

    Private Sub CHKRandomRotationText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKRandomRotationText.CheckedChanged
        bRandomTextWinkel = CHKRandomRotationText.Checked
    End Sub

    ''' <summary>
    ''' Same paired-checkbox logic as the picture rotation, applied to text rotation.
    ''' </summary>
    Private Sub CHKoneDegreeText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKoneDegreeText.CheckedChanged
        If bOnEvent Then Exit Sub
        bOnEvent = True
        bRandomText60Winkel = Not CHKoneDegreeText.Checked
        CHK60degreeText.Checked = Not CHKoneDegreeText.Checked
        bOnEvent = False
    End Sub

    Private Sub CHK60DegreeText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK60degreeText.CheckedChanged
        If bOnEvent Then Exit Sub
        bOnEvent = True
        bRandomText60Winkel = CHK60degreeText.Checked
        CHKoneDegreeText.Checked = Not CHK60degreeText.Checked
        bOnEvent = False
    End Sub

    Private Sub CHKRandomRotationBackground_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKRandomRotationBackground.CheckedChanged
        bRandomBackgroundWinkel = CHKRandomRotationBackground.Checked
    End Sub

    ''' <summary>
    ''' Same paired-checkbox logic as the picture rotation, applied to background rotation.
    ''' </summary>
    Private Sub CHKoneDegreeBackground_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKoneDegreeBackground.CheckedChanged
        If bOnEvent Then Exit Sub
        bOnEvent = True
        bRandomBackground60Winkel = Not CHKoneDegreeBackground.Checked
        CHK60degreeBackground.Checked = Not CHKoneDegreeBackground.Checked
        bOnEvent = False
    End Sub

    Private Sub CHK60DegreeBackground_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK60degreeBackground.CheckedChanged
        If bOnEvent Then Exit Sub
        bOnEvent = True
        bRandomBackground60Winkel = CHK60degreeBackground.Checked
        CHKoneDegreeBackground.Checked = Not CHK60degreeBackground.Checked
        bOnEvent = False
    End Sub


    Private Sub TrackBarTerrainRange_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBarTerrainRange.MouseDown
        ' Setting Value in code does not raise Scroll, so a right-click reset updates the label
        ' and nTerrainRange itself, back to radius 0.
        If e.Button = MouseButtons.Right Then
            TrackBarTerrainRange.Value = 1
            LBLRange.Text = "Radius 0"
            nTerrainRange = TrackBarTerrainRange.Value - 1
        End If
    End Sub

    Private Sub TrackBarTerrainRange_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarTerrainRange.Scroll
        ' Slider position 1 means radius 0. For example, position 4 gives nTerrainRange 3 and the
        ' label "Radius 3".
        nTerrainRange = TrackBarTerrainRange.Value - 1
        LBLRange.Text = "Radius " & tStr(nTerrainRange)
    End Sub

    Private Sub TrackBarHexside_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarHexside.Scroll
        LBLRandomHexside.Text = TrackBarHexside.Value.ToString & "%"
        ' The percentage becomes a fraction, so 25 gives 0.25.
        fRandomWalkHexSide = TrackBarHexside.Value / 100
    End Sub


    Private Sub CHKRandomHexside_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKRandomHexside.CheckedChanged
        bRandomHexsideFactor = CHKRandomHexside.Checked
    End Sub

    Private Sub TrackBarShift_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarShift.Scroll
        LBLShiftHexside.Text = TrackBarShift.Value.ToString & "%"
        ' Same percent-to-fraction conversion, used for the hexside shift factor.
        fShiftHexSideFactor = TrackBarShift.Value / 100
    End Sub

    Private Sub CHKShiftHexside_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKShiftHexside.CheckedChanged
        bShiftHexside = CHKShiftHexside.Checked
    End Sub

    Private Sub TrackBarStreet_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarStreet.Scroll
        LBLRandomStreet.Text = TrackBarStreet.Value.ToString & "%"
        ' The street jitter is a percentage of fRandomWalkHexSize rather than a plain fraction.
        ' For example, at 50 it is half of fRandomWalkHexSize.
        fRandomWalkStreet = fRandomWalkHexSize / 100 * TrackBarStreet.Value
    End Sub

    Private Sub CHKRandomStreet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKRandomStreet.CheckedChanged
        bRandomStreetFactor = CHKRandomStreet.Checked
    End Sub

End Class
