' Sets up the main window at startup and binds the editing controls to the loaded project. On
' Load, the form sizes itself, stores shared references in Global, creates helper forms, copies
' toolbar images onto menu items, and then tries a command-line argument as a project path. When a
' project loads, Init binds each list view to a project collection and attaches its colour,
' bitmap, width or font controls. It then resets zoom and the trackbars and redraws the minimap.
' Window messages go to the base form first and then to the global extender.
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.ComponentModel

Partial Public Class FRMMain
    Inherits System.Windows.Forms.Form

    Private Sub makeMyName()
        ' The title is sMyName plus a default map name when no file is set. Otherwise it is
        ' sMyName plus whatever FileNameOhnePfade returns for the stored path.
        Select Case [Global].Projekt.sFilename
            Case ""
                Text = sMyName & " HexMap1.hm"
            Case Else
                Text = sMyName & " " & FileNameOhnePfade([Global].Projekt.sFilename)
        End Select
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base form processes the message before the extender receives the same message.
        MyBase.WndProc(m)
        [Global].extender.WndProc(m)
    End Sub

    Private Sub FRMMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 1024
        Me.Height = 786

        [Global].bVoll = False
        ' bOnEvent is cleared again near the end of Load, but bOnLoad is cleared only at the end
        ' of Init.
        bOnEvent = True
        bOnLoad = True
        [Global].MainformIcon = Me.Icon
        getProgrammNameDrivePath()
        ' The flag is set before the handler is called, so the help view is opened at most once
        ' from here.
        If bOnHelp = False Then
            bOnHelp = True
            ShowHelpToolStripMenuItem_Click(Nothing, Nothing)
        End If

        ' The current caption is captured after the help setup and is used as the prefix that
        ' makeMyName builds on.
        sMyName = Me.Text

        Call LoadHints()
        HelpTXT = TXTHelp

        DruckSeitenPen.DashStyle = Drawing2D.DashStyle.Dash

        ' The custom pattern of 10 units drawn and 10 units skipped replaces the plain Dash style
        ' set just above.
        DruckSeitenPen.DashPattern = New Single() {10, 10, 10, 10}

        ' The print menus stay disabled until Init enables them for a loaded project.
        PrintMenuesEnableDisable(False)

        [Global].vEineMiniMap = VMiniMap1
        [Global].vEineMap = VMap1

        EditHexgridFRM = New FRMEditHexgrid

        TextFRM = New FRMText


        ' The maximum zoom is 10/3, about 3.33.
        [Global].MAXZoom = 10 / 3


        NewToolStripMenuItem.Image = NewToolStripButton.Image
        OpenToolStripMenuItem.Image = OpenToolStripButton.Image
        [Global].OpenImage = OpenToolStripButton.Image

        SaveToolStripMenuItem.Image = SaveToolStripButton.Image
        PrintToolStripMenuItem.Image = PrintToolStripButton.Image
        ShowHelpToolStripMenuItem.Image = HelpToolStripButton.Image

        VBildCMD_Street2.SetImage()
        VBildCMD_Street.SetImage()
        VBildCMD_Hexside.SetImage()
        VBildCMD_Terrain.SetImage()

        ' bVoll was set to False earlier in this method, so this branch runs here.
        If [Global].bVoll = False Then
            OrderHexDraw10ToolStripMenuItem.Visible = True
        End If


        [Global].ProgrammModus = ProgModus.AnlegeModusTerrain
        bOnEvent = False


        MakeHelp("")

        ' Only the first argument is used, because Exit For runs whether or not the load succeeds.
        ' If loading throws, the Catch skips Exit For, so the next argument is tried.
        For Each sCommando As String In My.Application.CommandLineArgs

            Try
                If LoadProjekt(sCommando) = True Then
                    Call Init()
                    [Global].Projekt.bDidSave()
                End If

                Exit For
            Catch ex As Exception
                Functions.Fehler(ex, "")
            End Try
        Next
    End Sub

    Private Sub Init()
        ' bOnLoad stays True while the controls below are filled and is cleared just before the
        ' minimap is redrawn.
        bOnLoad = True
        makeMyName()
        CenterdotsToolStripMenuItem.Checked = [Global].Projekt.Options.opt_bShowCenterDots
        HexGridToolStripMenuItem.Checked = [Global].Projekt.Options.opt_bShowHexGrid
        HexnumbersToolStripMenuItem.Checked = [Global].Projekt.Options.opt_bShowHexNumbers
        BorderToolStripMenuItem.Checked = [Global].Projekt.Options.opt_bMitRand

        With VListViewTerrain
            .init([Global].Projekt.tTerrain, Nothing)
            VFarbCMD_Terrain.init(VListViewTerrain, "Terrain Color")
            VBildCMD_Terrain.init(VListViewTerrain, "Texturebitmap " & vbCrLf & " for Terrain")
        End With


        VListViewHexside.init([Global].Projekt.tHexSides, Nothing)

        VFarbCMD_Hexside.init(VListViewHexside, "Color " & vbCrLf & " for Hexside")
        VBildCMD_Hexside.init(VListViewHexside, "Select a Texturebitmap " & vbCrLf & " for Hexside")

        VBreite_Hexseite.init(VListViewHexside, "Hexside Width")
        VListViewHexside.SetConectedControls()


        VBreite_Street2.NumUpDown_Breite.Minimum = 0


        VListViewStreet.init([Global].Projekt.tStreets, Nothing)
        VListViewStreet2.init([Global].Projekt.tStreets2, Nothing)

        ' The road colour, bitmap and width controls bind to either the primary or the secondary
        ' street list, depending on the street mode. Any other mode value leaves them unbound.
        Select Case [Global].ProgrammStreetModus
            Case ProgStreetModus.Primary
                VFarbCMD_Street.init(VListViewStreet, "Road Color")
                VBildCMD_Street.init(VListViewStreet, "Texturebitmap" & vbCrLf & " for Road")
                VBreite_Street.init(VListViewStreet, "Roadwidth")
                VFarbCMD_Street2.init2(VListViewStreet, "Select Color for Roadborder")
                VBildCMD_Street2.init2(VListViewStreet, "Texturebitmap " & vbCrLf & "for Roadborder ")
                VBreite_Street2.init2(VListViewStreet, "Roadborder Width")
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


        ' The picture-based lists (overlay, underlay, top layer and background) get the open-file
        ' image and set bEigenesNamensHandling. The text lists also hide their name box.
        VListViewOverlay.init([Global].Projekt.tOverlays, OpenToolStripButton.Image)

        VListViewOverlay.SetConectedControls()
        VListViewOverlay.bEigenesNamensHandling = True


        VListViewUnderlay.init([Global].Projekt.tUnderlays, OpenToolStripButton.Image)
        VListViewUnderlay.SetConectedControls()
        VListViewUnderlay.bEigenesNamensHandling = True


        VListViewTopLayer.init([Global].Projekt.tTopLayers, OpenToolStripButton.Image)
        VListViewTopLayer.SetConectedControls()
        VListViewTopLayer.bEigenesNamensHandling = True

        VListViewText.init([Global].Projekt.tText, Nothing)
        VFarbCMD_Text.init(VListViewText, "Select Color for Text")
        VFontCMDText.init(VListViewText, "Select Textfont")
        VListViewText.TXTName.Visible = False
        VListViewText.bEigenesNamensHandling = True

        VListViewTopText.init([Global].Projekt.tTopText, Nothing)
        VListViewTopText.TXTName.Visible = False
        VListViewTopText.bEigenesNamensHandling = True


        VListViewBackGround.init([Global].Projekt.tBackgroundPictures, OpenToolStripButton.Image)
        VListViewBackGround.SetConectedControls()
        VListViewBackGround.bEigenesNamensHandling = True


        PrintMenuesEnableDisable(True)
        PrintRangesToolStripMenuItem.Checked = False

        ' Transparency level 0 is applied to the project, and the matching button is checked so
        ' the UI and the project agree.
        [Global].Projekt.makeTransparent(0)
        CMDTrans0.Checked = True


        VMap1.Zoom = 1.0
        VMap1.init()

        [Global].rGeländeEditierRing = New clsRing()
        ' The ring is sized by the larger map dimension; for example, a map 40 wide and 30 high
        ' gives 40.
        [Global].rGeländeEditierRing.initialisieren(Math.Max([Global].Projekt.fnr_Kartenbreite, [Global].Projekt.fnr_Kartenhöhe))

        TrackBarZoom.Value = 70

        ' Setting Value in code does not raise the Scroll event, so each handler is called
        ' directly to apply the new value.
        TrackBarHexside.Value = 60
        TrackBarHexside_Scroll(Nothing, Nothing)

        TrackBarShift.Value = 60
        TrackBarShift_Scroll(Nothing, Nothing)

        TrackBarStreet.Value = 60
        TrackBarStreet_Scroll(Nothing, Nothing)
        bOnLoad = False
        ' The minimap is redrawn once, after every control is bound and bOnLoad has been cleared.
        VMiniMap1.update_Karte()
    End Sub

End Class
