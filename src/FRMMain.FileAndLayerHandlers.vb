' Handles the main form's tab, menu, toolbar and list-view events for project files, view options,
' print entries and the map's picture, text and terrain layers. Tab handlers write the shared mode
' fields ProgrammModus, ProgrammOverlayModus and ProgrammStreetModus, then call VMap1.ModeChanged
' so the map follows the new mode; most edits end with VMap1.vRefresh. Opening a project or
' closing the form first goes through FrageSaveProjekt, and the save handlers set VMap1.bOnLoad to
' True around SaveProjekt and reset it afterwards. Layer list events forward reordering and
' deletion to the matching layer object on Projekt. Many handlers exit at once while bOnLoad is
' set, so control changes made during loading never write back into the project.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Partial Public Class FRMMain
    Inherits System.Windows.Forms.Form
#Region "Controls-Method: TabEvents AND ShowMenues"
    Private Sub ToolTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTab.SelectedIndexChanged
        ' Clearing the hex-selection box comes first. If it was checked, its CheckedChanged
        ' handler clears tSelectedHex and sets ProgrammModus to picture mode, and the Select Case
        ' below then overwrites that with the mode of the new tab.
        CHKSelectHex.Checked = False
        'Modus Select Hexes aus
        Select Case (ToolTab.SelectedTab.Tag.ToString())
            Case "Hex"
                ProgrammModus = ProgModus.AnlegeModusTerrain
            Case "Hexside"
                ProgrammModus = ProgModus.AnlegeModusHexside
            Case "Street"
                ProgrammModus = ProgModus.AnlegeModusStreet
            Case "Overlay"
                ProgrammModus = ProgModus.AnlegeModusPicture
            Case "Text"
                ProgrammModus = ProgModus.AnlegeModusText
            Case "Background"
                ProgrammModus = ProgModus.AnlegeModusBackground
        End Select
        ' With the new mode set, the map, the angle box, the minimap and the help text are brought
        ' in line with it.
        VMap1.ModeChanged()
        VWinkel_TXT.reset()
        VMiniMap1.update_Karte()
        MakeHelp("")
    End Sub
    Private Sub PicLayerTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLayerTab.SelectedIndexChanged
        ' Same Tag-to-mode mapping for the three picture layers. CMDEditOverLayBitMap and
        ' CHKSelectHex later read ProgrammOverlayModus to choose which list to use.
        Select Case (PicLayerTab.SelectedTab.Tag.ToString())
            Case "Underlay"
                ProgrammOverlayModus = ProgOverlayModus.UnderlayModus
            Case "Overlay"
                ProgrammOverlayModus = ProgOverlayModus.OverlayModus
            Case "Top-Layer"
                ProgrammOverlayModus = ProgOverlayModus.TopLayerModus
        End Select
        VMap1.ModeChanged()
        MakeHelp("")
    End Sub
    Private Sub TabStreet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabStreet.SelectedIndexChanged

        ' The first step maps the Tag to ProgrammStreetModus. The second step rebinds the six
        ' shared road editors to the list of that road class: colour, texture and width for the
        ' road through init, and for the border through init2. With an unmatched Tag the editors
        ' are rebound to the list of the previous mode.
        Select Case (TabStreet.SelectedTab.Tag.ToString())
            Case "Primary"
                ProgrammStreetModus = ProgStreetModus.Primary
            Case "Secondary"
                ProgrammStreetModus = ProgStreetModus.Secondary
        End Select
        Select Case (ProgrammStreetModus)

            Case ProgStreetModus.Primary
                VFarbCMD_Street.init(VListViewStreet, "Road Color")
                VBildCMD_Street.init(VListViewStreet, "Texturebitmap" & vbCrLf & " for Road")
                VBreite_Street.init(VListViewStreet, "Roadwidth")
                VFarbCMD_Street2.init2(VListViewStreet, "Select Color for Roadborder")
                VBildCMD_Street2.init2(VListViewStreet, "Texturebitmap " & vbCrLf & "for Roadborder ")
                VBreite_Street2.init2(VListViewStreet, "Roadborder Width")
                ' After the editors are bound, SetConectedControls is called on the same list.
                VListViewStreet.SetConectedControls()

            Case ProgStreetModus.Secondary
                VFarbCMD_Street.init(VListViewStreet2, "Road Color")
                VBildCMD_Street.init(VListViewStreet2, "Texturebitmap" & vbCrLf & " for Road")
                VBreite_Street.init(VListViewStreet2, "Roadwidth")
                VFarbCMD_Street2.init2(VListViewStreet2, "Select Color for Roadborder")
                VBildCMD_Street2.init2(VListViewStreet2, "Texturebitmap " & vbCrLf & "for Roadborder ")
                VBreite_Street2.init2(VListViewStreet2, "Roadborder Width")
                VListViewStreet2.SetConectedControls()

        End Select
        VMap1.ModeChanged()
        MakeHelp("")
    End Sub
#End Region
#Region "Show Hide PrintMenu!"
    ''' <summary>
    ''' Enables or disables the four print entries together, so the menu items and the toolbar
    ''' button always share one state.
    ''' </summary>
    Public Sub PrintMenuesEnableDisable(ByVal bOn As Boolean)
        PageSetupToolStripMenuItem.Enabled = bOn
        PrintPreviewToolStripMenuItem.Enabled = bOn
        PrintToolStripMenuItem.Enabled = bOn
        PrintToolStripButton.Enabled = bOn
    End Sub
    Private Sub PageSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem.Click
        ' The handler does something only when bVoll is False: it shows an information message.
        ' Preview, Print and Export follow the same pattern.
        If bVoll Then
        Else
            MsgBox("This Feature is disabled in the Trial version of Hexdraw 1.1", MsgBoxStyle.Information, "Trial Version")
        End If
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        If bVoll Then
        Else
            MsgBox("This Feature is disabled in the Trial version of Hexdraw 1.1", MsgBoxStyle.Information, "Trial Version")
        End If
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        ' The toolbar button forwards to the menu handler, so both go through one code path.
        PrintToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        If bVoll Then
        Else
            MsgBox("This Feature is disabled in the Trial version of Hexdraw 1.1", MsgBoxStyle.Information, "Trial Version")
        End If
    End Sub
    Private Sub PrintRangesToolStripMenuItem_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintRangesToolStripMenuItem.CheckStateChanged
        ' Only the flag is stored here. The Click handler below redraws the map and minimap, which
        ' read bShowPrintRanges.
        If bOnLoad = True Then Exit Sub
        bShowPrintRanges = PrintRangesToolStripMenuItem.Checked
    End Sub

    Private Sub PrintRangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintRangesToolStripMenuItem.Click
        If bOnLoad = True Then Exit Sub
        MakeHelp("Printranges")
        VMap1.vRefresh()
        VMiniMap1.update_Karte()
    End Sub
#End Region
    Private Sub ToolStripMenuExportBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuExportBitmap.Click
        If bOnLoad = True Then Exit Sub
        If bVoll Then
        Else
            MsgBox("This Feature is disabled in the Trial version of Hexdraw 1.1", MsgBoxStyle.Information, "Trial Version")
        End If

    End Sub
    Private Sub TestBitmap()
        Dim i As Integer
        Dim bmBild As Bitmap

        i = 16100
        bmBild = New Bitmap(i, i, Imaging.PixelFormat.Format24bppRGB)
        bmBild.Dispose()
        i = i + 100
    End Sub
    Private Sub EditHexgridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditHexgridToolStripMenuItem.Click
        If bOnLoad = True Then Exit Sub
        MakeHelp("EditHexgrid")

        ' The hexgrid dialog is given the project's Options before it is shown modally.
        EditHexgridFRM.Init(Projekt.Options)
        EditHexgridFRM.ShowDialog()
    End Sub
    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns No when there is no project or it has no unsaved changes. Otherwise it asks
    ''' Yes/No/Cancel, naming the file, or HexMap1.hm when none is set yet. On Yes it runs the Save
    ''' handler with Nothing arguments and returns Yes. Callers only test the result against Cancel.
    ''' </summary>
    Private Function FrageSaveProjekt() As MsgBoxResult
        Dim MB As MsgBoxResult
        Dim sName As String
        MB = MsgBoxResult.No
        If Not Projekt Is Nothing Then
            If Projekt.bDoIHaveToSave Then
                If Projekt.sFilename = "" Then
                    sName = "HexMap1.hm"
                Else
                    sName = Projekt.sFilename
                End If
                MB = MsgBox("Save Changes to " & sName & " ?", MsgBoxStyle.YesNoCancel, "Confirm")
                Select Case MB
                    ' Cancel, and any other result that is not Yes or No, is returned at once
                    ' without saving.
                    Case MsgBoxResult.Cancel, MsgBoxResult.Abort, MsgBoxResult.Retry, MsgBoxResult.Ignore
                        Return MB
                    Case MsgBoxResult.Yes
                        SaveToolStripMenuItem_Click(Nothing, Nothing)
                    Case MsgBoxResult.No
                    Case Else
                End Select
            End If
        End If
        Return MB
    End Function
    ''' <summary>
    ''' Closing is stopped only when the user picks Cancel in the save prompt. Every other path,
    ''' including no project and no pending changes, calls writeRegKey and lets the form close.
    ''' </summary>
    Private Sub FRMMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Projekt Is Nothing Then
            If Projekt.bDoIHaveToSave Then
                If FrageSaveProjekt() = MsgBoxResult.Cancel Then
                    e.Cancel = True
                Else
                    writeRegKey()
                End If
            Else
                writeRegKey()
            End If
        Else
            writeRegKey()
        End If
    End Sub
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        SaveToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim sFile As String

        If Projekt Is Nothing Then Exit Sub
        ' A project with no file name is saved as new. saveFile is offered HexMap1.hm, and sFile
        ' is stored as the project name only when the dialog returns True.
        If Projekt.sFilename = "" Then

            sFile = "HexMap1.hm"
            If saveFile("Mapprojekt", "hm", sFile) Then
                DoEvents()
                Projekt.sFilename = sFile
                ' VMap1.bOnLoad stays True while SaveProjekt runs and is reset after makeMyName.
                ' makeMyName and the reset also run when the dialog was cancelled.
                VMap1.bOnLoad = True
                SaveProjekt()
            End If
        Else
            VMap1.bOnLoad = True
            SaveProjekt()
        End If
        makeMyName()
        VMap1.bOnLoad = False
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If Projekt Is Nothing Then Exit Sub
        ' The default name is written into the project before the dialog opens. saveFile is then
        ' handed Projekt.sFilename itself as the proposed name.
        If Projekt.sFilename = "" Then Projekt.sFilename = "HexMap1.hm"
        If saveFile("HexMap", "hm", Projekt.sFilename) Then
            DoEvents()
            VMap1.bOnLoad = True
            SaveProjekt()
        End If
        makeMyName()
        VMap1.bOnLoad = False
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        OpenToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim sFile As String

        ' The file is chosen first and the current project is asked about afterwards. Cancel at
        ' the save prompt leaves the open project as it was.
        If getFile("HexMap", "hm", sFile) Then
            If FrageSaveProjekt() <> MsgBoxResult.Cancel Then
                DoEvents()
                VMap1.bOnLoad = True
                ' On a successful load, Init rebuilds the form for the new project, makeMyName
                ' updates the title, and bDidSave marks the project as unchanged. On a failed load
                ' only the map and minimap are redrawn.
                If LoadProjekt(sFile) Then
                    Init()
                    makeMyName()
                    Projekt.bDidSave()
                Else
                    VMiniMap1.update_Karte()
                    VMap1.vRefresh()
                End If
            End If

        End If
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub HexnumbersToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HexnumbersToolStripMenuItem.CheckedChanged
        ' The bOnLoad guard keeps the check marks set during loading from marking the project
        ' dirty. A user toggle copies the check into Options, marks the project through
        ' bHaveToSave and redraws the map. The grid, centre-dot and border toggles below follow
        ' the same steps.
        If bOnLoad Then Exit Sub
        Projekt.Options.opt_bShowHexNumbers = HexnumbersToolStripMenuItem.Checked
        Projekt.bHaveToSave()
        VMap1.vRefresh()

        MakeHelp("View Hexnumbers")
    End Sub

    Private Sub HexGridToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HexGridToolStripMenuItem.CheckedChanged
        If bOnLoad Then Exit Sub
        Projekt.Options.opt_bShowHexGrid = HexGridToolStripMenuItem.Checked
        Projekt.bHaveToSave()
        VMap1.vRefresh()

        MakeHelp("View Hexgrid")
    End Sub

    Private Sub CenterdotsToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterdotsToolStripMenuItem.CheckedChanged
        If bOnLoad Then Exit Sub
        Projekt.Options.opt_bShowCenterDots = CenterdotsToolStripMenuItem.Checked
        Projekt.bHaveToSave()
        VMap1.vRefresh()

        MakeHelp("View Centerdots")
    End Sub
    Private Sub BorderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderToolStripMenuItem.Click
        If bOnLoad Then Exit Sub
        ' Unlike the other view toggles this one reacts to Click and reads Checked there.
        Projekt.Options.opt_bMitRand = BorderToolStripMenuItem.Checked
        Projekt.bHaveToSave()
        VMap1.vRefresh()

        MakeHelp("View Centerdots")
    End Sub
#Region "Commands and Lists - in Comandbtn.vb"
    Private Sub TabText_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabText.SelectedIndexChanged
        ' ModeChanged runs before the rebinding. The colour and font commands are then bound to
        ' the list of the chosen text layer, and bTopText records which layer that is.
        VMap1.ModeChanged()

        Select Case (TabText.SelectedTab.Tag.ToString())
            Case "Text"
                VFarbCMD_Text.init(VListViewText, "Select Color for Text")
                VFontCMDText.init(VListViewText, "Select Textfont")
                bTopText = False
            Case "TopText"
                VFarbCMD_Text.init(VListViewTopText, "Select Color for Top-Text")
                VFontCMDText.init(VListViewTopText, "Select Top-Textfont")
                bTopText = True
        End Select
    End Sub
    ' Events
    Private Sub VListViewText_vUpDown_Changed() Handles VListViewText.vUpDown_Changed
        ' A reorder in the list is passed to the text overlay layer through ParentOrderChanged
        ' before the map is redrawn.
        Projekt.LayertTextOverlays.ParentOrderChanged()
        VMap1.vRefresh()

    End Sub
    Private Sub VListViewTopText_vUpDown_Changed() Handles VListViewTopText.vUpDown_Changed
        Projekt.LayertTopTextOverlays.ParentOrderChanged()
        VMap1.vRefresh()
    End Sub
    Private Sub VListViewText_vActivDelete(ByRef v As vItem, ByRef bOkDelete As Boolean) Handles VListViewText.vActivDelete
        ' bOkDelete is set True only when the layer's ParentDelete returns True. Otherwise the
        ' handler leaves it untouched.
        If Projekt.LayertTextOverlays.ParentDelete(v) Then
            VMap1.ModeChanged()
            bOkDelete = True
        End If

    End Sub

    Private Sub VListViewTopText_vActivDelete(ByRef v As vItem, ByRef bOkDelete As Boolean) Handles VListViewTopText.vActivDelete
        If Projekt.LayertTopTextOverlays.ParentDelete(v) Then
            VMap1.ModeChanged()
            bOkDelete = True
        End If
    End Sub

    Private Sub VListViewText_vNoActivNew() Handles VListViewText.vNoActivNew
        ' A fresh clsText is edited in the dialog with False as the second argument. Its g is
        ' added to tText only when the dialog reports bok, so a cancelled dialog discards it.
        Dim pText As New clsText

        TextFRM.init(pText.g, False)
        TextFRM.ShowDialog()
        If TextFRM.bok Then
            Projekt.tText.Add(pText.g)
            VListViewText.vRefresh()
        End If

    End Sub

    Private Sub VListViewTopText_vNoActivNew() Handles VListViewTopText.vNoActivNew
        Dim pText As New clsText

        TextFRM.init(pText.g, False)
        TextFRM.ShowDialog()
        If TextFRM.bok Then
            Projekt.tTopText.Add(pText.g)
            VListViewTopText.vRefresh()
        End If
    End Sub

    Private Sub VListViewText_vActivNew(ByRef ev As vItem) Handles VListViewText.vActivNew
        ' The active item of tText is edited with True as the second argument. If the dialog is
        ' not confirmed, DeleteItem removes it again. The list is refreshed in both cases.
        TextFRM.init(Projekt.tText.ActivItem, True)
        TextFRM.ShowDialog()

        If TextFRM.bok Then
        Else
            Projekt.tText.DeleteItem()

        End If
        VListViewText.vRefresh()

    End Sub

    Private Sub VListViewTopText_vActivNew(ByRef ev As vItem) Handles VListViewTopText.vActivNew
        TextFRM.init(Projekt.tTopText.ActivItem, True)
        TextFRM.ShowDialog()

        If TextFRM.bok Then
        Else
            Projekt.tTopText.DeleteItem()

        End If
        VListViewTopText.vRefresh()

    End Sub
    'cmb NEW Text
    Private Sub CMDText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDText.Click
        ' With an active text, the button edits it, and on OK TextOverlaysAnpassen brings the text
        ' overlay layer in line with the change. With no active text it creates a new one the same
        ' way vNoActivNew does.
        If Projekt Is Nothing OrElse Projekt.tText Is Nothing Then Exit Sub
        If Not Projekt.tText.ActivItem Is Nothing Then
            TextFRM.init(Projekt.tText.ActivItem, False)
            TextFRM.ShowDialog()
            If TextFRM.bok Then
                Projekt.TextOverlaysAnpassen(Projekt.tText.ActivItem, Projekt.LayertTextOverlays)
                VMap1.vRefresh()
                VListViewText.vRefresh()
            End If
        Else
            Dim pText As New clsText

            TextFRM.init(pText.g, False)
            TextFRM.ShowDialog()
            If TextFRM.bok Then
                Projekt.tText.Add(pText.g)
                VListViewText.vRefresh()
            End If
        End If
    End Sub
    'CMD NEW TopText
    Private Sub CMDTopText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDTopText.Click
        ' Same edit-or-create flow for the top-text list, adjusting LayertTopTextOverlays instead.
        If Projekt Is Nothing OrElse Projekt.tTopText Is Nothing Then Exit Sub
        If Not Projekt.tTopText.ActivItem Is Nothing Then

            TextFRM.init(Projekt.tTopText.ActivItem, False)
            TextFRM.ShowDialog()
            If TextFRM.bok Then
                Projekt.TextOverlaysAnpassen(Projekt.tTopText.ActivItem, Projekt.LayertTopTextOverlays)
                VMap1.vRefresh()
                VListViewTopText.vRefresh()
            End If
        Else
            Dim pText As New clsText

            TextFRM.init(pText.g, False)
            TextFRM.ShowDialog()
            If TextFRM.bok Then
                Projekt.tTopText.Add(pText.g)
                VListViewTopText.vRefresh()
            End If
        End If
    End Sub
#End Region
#Region "Pictures and List - in Comandbtn.vb"
    Private Sub CMDEditBackGroundBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bOnLoad = True Then Exit Sub

        ' Nothing happens unless a background picture is active.
        If Not Projekt.tBackgroundPictures.ActivItem Is Nothing Then
            Projekt.EditPictureFromOverlay(Projekt.tBackgroundPictures.ActivItem)

        End If
    End Sub
    ' Events
    Private Sub VListViewBackGround_vUpDown_Changed() Handles VListViewBackGround.vUpDown_Changed
        If bOnLoad Then Exit Sub

        ' Order changes in the background list are passed to its picture layer through
        ' ParentOrderChanged before the map redraws.
        Projekt.LayerBackgroundPictureOverlays.ParentOrderChanged()
        VMap1.vRefresh()
    End Sub

    Private Sub VListViewBackGround_vActivDelete(ByRef ev As vItem, ByRef bOkDelete As Boolean) Handles VListViewBackGround.vActivDelete
        'Return True oder False Rückgabewert f OK !!!!
        If bOnLoad Then Exit Sub

        ' bOkDelete is set True only when the background layer accepts the deletion.
        If Projekt.LayerBackgroundPictureOverlays.ParentDelete(ev) Then
            VMap1.ModeChanged()
            bOkDelete = True
        End If
    End Sub

    Private Sub VListViewBackGround_vNoActivNew() Handles VListViewBackGround.vNoActivNew
        Dim file As String
        Dim objPict As clsPicture

        If bOnLoad Then Exit Sub

        ' getBitmapFile is given the category "Background". A two-step progress window stays open
        ' while the clsPicture is built. The picture is then added and made the selected item
        ' through hitItem. This loader keeps the hex selection, unlike the overlay loaders.
        If getBitmapFile("Load Bitmap ", file, "Background") Then
            Dim f As New FRMLoading

            f.init("Load", 2)
            f.Show()
            f.Pro("Load Bitmap... ", 1)
            objPict = New clsPicture(file, ePictureOverlayArt.Background)
            Projekt.tBackgroundPictures.Add(objPict.g)
            Projekt.tBackgroundPictures.hitItem(objPict.g)
            f.Beenden()
        End If
    End Sub
    Private Sub CMDEditOverLayBitMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDEditOverLayBitMap.Click


        ' Edits the active picture of the list chosen by ProgrammOverlayModus and then refreshes
        ' only that list.
        If bOnLoad Then Exit Sub

        'OverLay Bitmap
        Select Case (ProgrammOverlayModus)

            Case ProgOverlayModus.UnderlayModus
                Projekt.EditPictureFromOverlay(Projekt.tUnderlays.ActivItem)
                VListViewUnderlay.vRefresh()
            Case ProgOverlayModus.OverlayModus
                Projekt.EditPictureFromOverlay(Projekt.tOverlays.ActivItem)
                VListViewOverlay.vRefresh()
            Case ProgOverlayModus.TopLayerModus
                Projekt.EditPictureFromOverlay(Projekt.tTopLayers.ActivItem)
                VListViewTopLayer.vRefresh()

        End Select

    End Sub
    Private Sub CMDEditTextureBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDEditTextureBitmap.Click
        Dim pT, PC As vItem
        Dim frmTerrain As FRMTerrainSelect
        Dim bt As clsTerrain

        If bOnLoad Then Exit Sub
        'OverLay Bitmap
        If tSelectedHex.Count = 0 Then Exit Sub

        frmTerrain = New FRMTerrainSelect
        ' tEditWithTerrainList is a temporary list for the dialog. It holds every project terrain
        ' plus a white terrain named "Leave it blank", put at the top and preselected. The list is
        ' cleared again at the end of the handler.
        tEditWithTerrainList.Clear()
        bt = New clsTerrain
        bt.vColor = Color.White
        bt.sName = "Leave it blank"

        For Each pT In Projekt.tTerrain
            tEditWithTerrainList.Add(pT)

            If pT Is Projekt.tTerrain.ActivItem Then
                PC = pT

            End If
        Next
        tEditWithTerrainList.AddTop(bt.g)
        tEditWithTerrainList.hitItem(bt.g)

        frmTerrain.Init(tEditWithTerrainList)
        frmTerrain.ShowDialog()

        If frmTerrain.DialogResult = Windows.Forms.DialogResult.OK Then

            DoEvents()
            ' The five check boxes of the dialog are passed on to control what
            ' EditBitmapFromSelectedHex includes. The list of the current overlay mode is then
            ' scrolled to its active item.
            Projekt.EditBitmapFromSelectedHex(frmTerrain.bMitHexsides, frmTerrain.bMitRoads, frmTerrain.bMitSecondaryRoads, frmTerrain.bMitCenterdots, frmTerrain.bMitHexgrid)

            Select Case ProgrammOverlayModus
                Case ProgOverlayModus.UnderlayModus
                    VListViewUnderlay.ScrollToActiv()
                Case ProgOverlayModus.OverlayModus
                    VListViewOverlay.ScrollToActiv()
                Case ProgOverlayModus.TopLayerModus

                    VListViewTopLayer.ScrollToActiv()
            End Select


        End If
        ' Unchecking fires CHKSelectHex_CheckedChanged, which, if the box was checked, refreshes
        ' the layer list, returns to picture mode and clears tSelectedHex. This runs after OK and
        ' after cancel alike.
        CHKSelectHex.Checked = False
        tEditWithTerrainList.Clear()

    End Sub
    ' Overlay
    Private Sub VListViewOverlay_vUpDown_Changed() Handles VListViewOverlay.vUpDown_Changed
        If bOnLoad Then Exit Sub

        ' Overlay reorders go to LayerPictureOverlays, then the map redraws.
        Projekt.LayerPictureOverlays.ParentOrderChanged()
        VMap1.vRefresh()

    End Sub

    Private Sub VListViewOverlay_vActivDelete(ByRef ev As vItem, ByRef bOkDelete As Boolean) Handles VListViewOverlay.vActivDelete
        If bOnLoad Then Exit Sub

        ' The deletion is accepted only if the overlay layer removes the item.
        If Projekt.LayerPictureOverlays.ParentDelete(ev) Then
            VMap1.ModeChanged()
            bOkDelete = True
        End If
    End Sub

    Private Sub VListViewOverlay_vNoActivNew() Handles VListViewOverlay.vNoActivNew
        Dim file As String
        Dim objPict As clsPicture

        If bOnLoad Then Exit Sub
        ' A pending hex selection is cleared and select mode is left before a new overlay bitmap
        ' is loaded. The new picture is added to tOverlays and selected.
        If getBitmapFile("Load Bitmap ", file, "Overlays") Then
            tSelectedHex.Clear()
            CHKSelectHex.Checked = False
            Dim f As New FRMLoading

            f.init("Load", 2)
            f.Show()
            f.Pro("Load Bitmap... ", 1)
            objPict = New clsPicture(file, ePictureOverlayArt.Overlay)
            Projekt.tOverlays.Add(objPict.g)
            Projekt.tOverlays.hitItem(objPict.g)
            f.Beenden()
        End If
    End Sub
    ' Underlay
    Private Sub VListViewUnderlay_vUpDown_Changed() Handles VListViewUnderlay.vUpDown_Changed
        If bOnLoad Then Exit Sub

        ' Underlay reorders go to LayerPictureUnderlays, then the map redraws.
        Projekt.LayerPictureUnderlays.ParentOrderChanged()
        VMap1.vRefresh()

    End Sub

    Private Sub VListViewUnderlay_vActivDelete(ByRef ev As vItem, ByRef bOkDelete As Boolean) Handles VListViewUnderlay.vActivDelete
        If bOnLoad Then Exit Sub

        ' The deletion is accepted only if the underlay layer removes the item.
        If Projekt.LayerPictureUnderlays.ParentDelete(ev) Then
            VMap1.ModeChanged()
            bOkDelete = True
        End If
    End Sub

    Private Sub VListViewUnderlay_vNoActivNew() Handles VListViewUnderlay.vNoActivNew
        Dim file As String
        Dim objPict As clsPicture

        If bOnLoad Then Exit Sub
        ' Same loading steps as for overlays, but the picture is built as an UnderLay and goes
        ' into tUnderlays.
        If getBitmapFile("Load Bitmap ", file, "Overlays") Then
            tSelectedHex.Clear()
            CHKSelectHex.Checked = False
            Dim f As New FRMLoading

            f.init("Load", 2)
            f.Show()
            f.Pro("Load Bitmap... ", 1)
            objPict = New clsPicture(file, ePictureOverlayArt.UnderLay)
            Projekt.tUnderlays.Add(objPict.g)
            Projekt.tUnderlays.hitItem(objPict.g)
            f.Beenden()
        End If
    End Sub
    ' Top-Layer
    Private Sub VListViewTopLayer_vUpDown_Changed() Handles VListViewTopLayer.vUpDown_Changed
        If bOnLoad Then Exit Sub

        ' Top-layer reorders go to LayerPictureTopLayers, then the map redraws.
        Projekt.LayerPictureTopLayers.ParentOrderChanged()
        VMap1.vRefresh()

    End Sub

    Private Sub VListViewTopLayer_vActivDelete(ByRef ev As vItem, ByRef bOkDelete As Boolean) Handles VListViewTopLayer.vActivDelete
        If bOnLoad Then Exit Sub

        ' The deletion is accepted only if the top-layer picture layer removes the item.
        If Projekt.LayerPictureTopLayers.ParentDelete(ev) Then
            VMap1.ModeChanged()
            bOkDelete = True
        End If
    End Sub

    Private Sub VListViewTopLayer_vNoActivNew() Handles VListViewTopLayer.vNoActivNew
        Dim file As String
        Dim objPict As clsPicture

        If bOnLoad Then Exit Sub
        ' Same loading steps, with the picture built as a TopLayer and added to tTopLayers.
        If getBitmapFile("Load Bitmap ", file, "Overlays") Then
            tSelectedHex.Clear()
            CHKSelectHex.Checked = False

            Dim f As New FRMLoading

            f.init("Load", 2)
            f.Show()
            f.Pro("Load Bitmap... ", 1)
            objPict = New clsPicture(file, ePictureOverlayArt.TopLayer)
            Projekt.tTopLayers.Add(objPict.g)
            Projekt.tTopLayers.hitItem(objPict.g)
            f.Beenden()
        End If
    End Sub

    Private Sub CHKSelectHex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKSelectHex.CheckedChanged
        ' During loading the box is forced back to unchecked. The nested CheckedChanged this may
        ' raise hits the same guard again and stops there.
        If bOnLoad Then
            CHKSelectHex.Checked = False
            Exit Sub
        End If
        VMap1.ModeChanged()

        ' Checking enters hex-select mode and shows hint 1. Unchecking refreshes the active
        ' picture list, returns to picture mode, drops the selection and redraws.
        If CHKSelectHex.Checked Then
            ProgrammModus = ProgModus.AnlegeModusSelectHex
            showHint(1)
        Else
            'Liste updaten
            Select Case (ProgrammOverlayModus)

                Case ProgOverlayModus.UnderlayModus
                    VListViewUnderlay.vRefresh()
                Case ProgOverlayModus.OverlayModus
                    VListViewOverlay.vRefresh()
                Case ProgOverlayModus.TopLayerModus

                    VListViewTopLayer.vRefresh()
            End Select
            ProgrammModus = ProgModus.AnlegeModusPicture
            'Alte Hexse löschen
            tSelectedHex.Clear()
            VMap1.vRefresh()

        End If
    End Sub
#End Region
#Region "Terrain und List - in Comandbtn.vb"
    'Events
    Private Sub VListViewTerrain_vActivDelete(ByRef ev As vItem, ByRef bOkDelete As Boolean) Handles VListViewTerrain.vActivDelete
        Dim sText As String
        Dim txt As String
        Dim txt2 As String
        Dim pHex As clsHex
        Dim Counter As Integer
        Dim pItem2 As vItem

        ' With one terrain or fewer the handler exits and bOkDelete stays unset, so the last
        ' terrain cannot be deleted.
        If Projekt.tTerrain.Count <= 1 Then Exit Sub

        ' Counts the hexes that use the terrain being deleted. If none use it, it is deleted
        ' without asking.
        For Each pHex In Projekt.tHex
            If pHex.fid_Terrain Is ev Then Counter = Counter + 1
        Next
        'Hexes mit ev wechsel in Hexes mit Ev2
        If Counter > 0 Then


            ' The replacement is the first terrain, or the second when the first is the one being
            ' deleted. For example, deleting index 0 while 3 hexes use it moves those hexes to
            ' index 1, and the prompt says "on 3 Hexes".
            If ev Is Projekt.tTerrain.index(0) Then
                pItem2 = Projekt.tTerrain.index(1)
            Else
                pItem2 = Projekt.tTerrain.index(0)
            End If

            txt = "Delete Terrain: '" & ev.sName & "' "
            txt2 = "'" & ev.sName & "' " & " will be replaced with '" & (pItem2.sName & "' on " & tStr(Counter) & " Hexes")
            sText = "Do you really want to delete Terrain: '" & ev.sName & "' ?"
            ' If the user declines, the handler exits before any hex is changed and bOkDelete
            ' stays unset.
            If Not Frage(txt, txt2, sText) Then Exit Sub


            For Each pHex In Projekt.tHex
                If pHex.fid_Terrain Is ev Then pHex.fid_Terrain = pItem2
            Next

        End If
        ' make_TerrainPath runs once the hexes point only at remaining terrains. It also runs when
        ' no hex was affected.
        Projekt.make_TerrainPath()
        VMap1.vRefresh()
        bOkDelete = True
    End Sub
#End Region

    Private Sub VBreite_Street2_Breite_ValueChanged() Handles VBreite_Street2.Breite_ValueChanged
        ' The border width is capped at twice the road width. For example, with road 4 a border of
        ' 9 becomes 8. The road width's own handler checks the same cap when the road width
        ' changes.
        If VBreite_Street2.NumUpDown_Breite.Value > (2 * VBreite_Street.NumUpDown_Breite.Value) Then VBreite_Street2.NumUpDown_Breite.Value = 2 * VBreite_Street.NumUpDown_Breite.Value
    End Sub
End Class
