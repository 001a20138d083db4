''' <summary>
''' A scrollable, zoomable map view: a Panel holds the drawing surface Bild1, whose size is the
''' project extent times the zoom. Mouse handlers on Bild1 branch on the global ProgrammModus, find
''' the hex, line point or overlay under the cursor with the sherlock functions, pass clicks to
''' Projekt's Anlegen methods and raise SelectItem for picked items. Hover results live in the
''' moveOver fields, with copies from the previous move, so Bild1 is invalidated only on change.
''' Paint scales by the zoom, draws the project, then the mode's highlights. Nothing reacts until
''' init clears bOnLoad.
''' </summary>
Public Class vMap

#Region "Event-Delegate"
    Public Delegate Sub SelectItemDelegate( _
        ByVal evItem As vItem)
    ''' <summary>
    ''' Raised with the picked overlay, hexside or street item, or with Nothing when a right-click
    ''' leaves no overlay selected.
    ''' </summary>
    Public Event SelectItem As SelectItemDelegate

#End Region

    ''' <summary>
    ''' Point indices use -1 for no point under the cursor; HEX_Side fields start at keineSeite.
    ''' </summary>
    Dim moveOverHex As clsHex, moveOverHexSideLine As clsLine, moveOverHexSideHexSeite As HEX_Side = HEX_Side.keineSeite, moveOverHexSidePoint As Int32 = -1
    Dim moveOverStreetLineOld As clsLine
    Dim moveOverStreetHexSeiteOld As HEX_Side = HEX_Side.keineSeite, moveOverStreetPointOld As Int32 = -1
    Dim moveOverStreetLine As clsLine
    Dim moveOverStreetHexSeite As HEX_Side = HEX_Side.keineSeite, moveOverStreetPoint As Int32 = -1
    ''' <summary>
    ''' The Old fields hold the previous MouseMove's results so a repaint happens only when
    ''' something under the cursor changed.
    ''' </summary>
    Dim moveOverHexSideLineOld As clsLine, moveOverHexSideHexSeiteOld As HEX_Side = HEX_Side.keineSeite, moveOverHexSidePointOld As Int32 = -1
    ''' <summary>
    ''' Copied from an overlay's vWinkel when it is clicked, passed to the overlay create calls and
    ''' reset to 0 by ModeChanged.
    ''' </summary>
    Public AktivWinkel As Int32
    Dim moveOverPictureOverlay As clsPictureOverlay, ActivPictureOverlay As clsPictureOverlay
    Dim moveOverPictureOverlayOld As clsPictureOverlay
    Dim moveOverTextOverlay As clsTextOverlay, ActivTextOverlay As clsTextOverlay
    Dim moveOverTextOverlayOld As clsTextOverlay
    Dim moveOverHexOld As clsHex
    ''' <summary>
    ''' Starts True so both mouse-down and move handlers and Paint do nothing until init clears it.
    ''' </summary>
    Public m_bOnLoad As Boolean = True
    ''' <summary>
    ''' Re-entry guard: both mouse handlers exit while it is set, and every path out of them clears
    ''' it again.
    ''' </summary>
    Dim bOnEvent As Boolean = False
    ''' <summary>
    ''' Keeps CenterMapOnHex and centerZoomOnHex from running inside each other while the scroll
    ''' position is being changed.
    ''' </summary>
    Dim bOnCenterMap As Boolean = False
    ''' <summary>
    ''' Set when a click grabs an existing item and cleared by MouseUp; while set, MouseMove drags
    ''' instead of hit-testing.
    ''' </summary>
    Dim bMove As Boolean = False
    Dim m_zoom As Single = 1.0F
    ''' <summary>
    ''' Last hex found at the view centre by centerZoomOnHex, passed back into sherlock_hex on the
    ''' next call.
    ''' </summary>
    Dim oldhex As clsHex

    Public Property bOnLoad() As Boolean
        Get
            Return m_bOnLoad
        End Get
        Set(ByVal value As Boolean)
            m_bOnLoad = value
            ' Clearing the flag wipes all hover and selection state through ModeChanged.
            If Not m_bOnLoad Then ModeChanged()
        End Set
    End Property
    ''' <summary>
    ''' Sizes Bild1 from the project extent and zoom, then releases input. Example: MaxPoint.X 1000,
    ''' fHalbeRandBreite 20, X_RandBreite 40 and zoom 1.5 give a width of 980 × 1.5 = 1470.
    ''' </summary>
    Public Sub init()
        ' Double buffering with all painting in WM_PAINT keeps the frequent invalidations below
        ' from flickering.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
        Me.UpdateStyles()

        ModeChanged()

        Panel.BackgroundImage = Nothing
        Bild1.Width = (Projekt.MaxPoint.X + Projekt.fHalbeRandBreite - Projekt.X_RandBreite) * m_zoom
        Bild1.Height = (Projekt.MaxPoint.Y) * m_zoom
        ' bOnLoad must be cleared before Bild1.init and the first invalidate, because Paint exits
        ' while it is True.
        bOnLoad = False
        Bild1.init()
        Bild1.Invalidate()
    End Sub
    ''' <summary>
    ''' Drops every hover, selection and angle value so highlights from the previous mode are not
    ''' drawn; bMove is left as it is.
    ''' </summary>
    Public Sub ModeChanged()
        moveOverHexOld = Nothing : moveOverHex = Nothing
        moveOverStreetLineOld = Nothing : moveOverStreetLine = Nothing
        moveOverStreetPointOld = -1 : moveOverStreetPoint = -1
        moveOverHexSideLineOld = Nothing : moveOverHexSideLine = Nothing
        moveOverHexSidePointOld = -1 : moveOverHexSidePoint = -1
        moveOverPictureOverlay = Nothing
        ActivPictureOverlay = Nothing : moveOverPictureOverlayOld = Nothing
        moveOverTextOverlay = Nothing
        ActivTextOverlay = Nothing : moveOverTextOverlayOld = Nothing
        AktivWinkel = 0
        Bild1.Invalidate()
    End Sub
    ''' <summary>
    ''' Picture, background and text clicks are handled first and return; the other modes act only
    ''' when the cursor is over a real hex.
    ''' </summary>
    Private Sub Bild1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bild1.MouseDown
        If bOnLoad Or bOnEvent Or bOnPrint Then Exit Sub
        bOnEvent = True
        Dim bIsrightMouse As Boolean
        ' True only when the right button alone is reported; a left click or a combined press
        ' leaves it False.
        If e.Button = System.Windows.Forms.MouseButtons.Right And Not (e.Button = System.Windows.Forms.MouseButtons.Left) Then bIsrightMouse = True

        ' Found up front for every mode; the overlay modes use it only to centre the map on a
        ' right-click over empty space.
        Dim hex As clsHex = sherlock_hex(moveOverHex, e.X, e.Y, m_zoom)

        Select Case ProgrammModus
            Case ProgModus.AnlegeModusPicture, ProgModus.AnlegeModusBackground
                ' A left click on an existing overlay selects it and starts a drag with its angle;
                ' any other click goes to PictureOverlaysAnlegen, whose return becomes the active
                ' overlay.
                ActivPictureOverlay = sherlock_PictureOverlay(e.X, e.Y, m_zoom)
                ' On a right-click over empty space the map is centred on the hex, and
                ' PictureOverlaysAnlegen still runs below with no overlay.
                If ActivPictureOverlay Is Nothing And bIsrightMouse Then CenterMapOnHex(hex)
                If Not ActivPictureOverlay Is Nothing And Not bIsrightMouse Then
                    bMove = True : AktivWinkel = ActivPictureOverlay.vWinkel
                Else
                    ActivPictureOverlay = Projekt.PictureOverlaysAnlegen(ActivPictureOverlay, e.X, e.Y, m_zoom, AktivWinkel, bIsrightMouse)
                End If
                If Not ActivPictureOverlay Is Nothing And Not bIsrightMouse Then
                    Select Case ProgrammModus
                        Case ProgModus.AnlegeModusBackground
                            RaiseEvent SelectItem(ActivPictureOverlay)
                        Case ProgModus.AnlegeModusPicture
                            RaiseEvent SelectItem(ActivPictureOverlay)
                    End Select
                End If
                ' A right-click that ends with no overlay clears the selection and tells listeners
                ' through SelectItem(Nothing).
                If ActivPictureOverlay Is Nothing And bIsrightMouse Then
                    moveOverPictureOverlay = Nothing : ActivPictureOverlay = Nothing : moveOverPictureOverlayOld = Nothing
                    AktivWinkel = 0
                    RaiseEvent SelectItem(Nothing)
                End If
                Bild1.Invalidate()
                bOnEvent = False
                Exit Sub
            Case ProgModus.AnlegeModusText
                ActivTextOverlay = sherlock_TextOverlay(e.X, e.Y, m_zoom)
                If ActivTextOverlay Is Nothing And bIsrightMouse Then CenterMapOnHex(hex)
                If Not ActivTextOverlay Is Nothing And Not bIsrightMouse Then
                    bMove = True : AktivWinkel = ActivTextOverlay.vWinkel
                Else
                    ActivTextOverlay = Projekt.TextOverlaysAnlegen(ActivTextOverlay, e.X, e.Y, m_zoom, AktivWinkel, bIsrightMouse)
                End If
                If Not ActivTextOverlay Is Nothing And Not bIsrightMouse Then
                    RaiseEvent SelectItem(ActivTextOverlay)
                End If
                If ActivTextOverlay Is Nothing And bIsrightMouse Then
                    moveOverTextOverlay = Nothing : ActivTextOverlay = Nothing : moveOverTextOverlayOld = Nothing
                    AktivWinkel = 0
                    ' ActivTextOverlay is Nothing here, so listeners get Nothing as in picture
                    ' mode.
                    RaiseEvent SelectItem(ActivTextOverlay)
                End If
                Bild1.Invalidate()
                bOnEvent = False
                Exit Sub
        End Select
        Dim DreieckSeite As HEX_Side = HEX_Side.keineSeite

        ' Clicks off the map (nullHex or Nothing) do nothing in the hex-based modes.
        If Not hex Is Projekt.nullHex And Not hex Is Nothing Then
            Select Case ProgrammModus
                Case ProgModus.AnlegeModusTerrain
                    moveOverHex = hex
                    Projekt.TerrainAnlegen(hex, bIsrightMouse)
                    Bild1.Invalidate()
                Case ProgModus.AnlegeModusHexside
                    ' A point index from the last MouseMove means the click targets an existing
                    ' line: left selects it and starts a drag, right hands its hex and side to
                    ' HexseiteAnlegen.
                    If moveOverHexSidePoint <> -1 Then
                        If Not bIsrightMouse Then
                            If Not moveOverHexSideLine Is Nothing Then
                                RaiseEvent SelectItem(moveOverHexSideLine.oHexside.g)
                            End If
                            bMove = True
                        Else
                            Projekt.HexseiteAnlegen(moveOverHexSideLine.Hex, moveOverHexSideLine.HexSide, bIsrightMouse)
                            Bild1.Invalidate()
                        End If
                    Else
                        moveOverHex = hex
                        ' Otherwise the side for the click position within the hex is looked up;
                        ' when HexseiteAnlegen returns False the map is centred on that hex
                        ' instead of redrawn.
                        DreieckSeite = sherlock_HexSide(moveOverHex, e.X, e.Y, m_zoom)
                        If Not Projekt.HexseiteAnlegen(hex, DreieckSeite, bIsrightMouse) Then CenterMapOnHex(hex) Else Bild1.Invalidate()
                    End If
                Case ProgModus.AnlegeModusStreet
                    ' Same as hexsides, using the street line, point and StreetAnlegen.
                    If moveOverStreetPoint <> -1 Then
                        If Not bIsrightMouse Then
                            If Not moveOverStreetLine Is Nothing Then
                                RaiseEvent SelectItem(moveOverStreetLine.oStreet.g)
                            End If
                            bMove = True
                        Else
                            Projekt.StreetAnlegen(moveOverStreetLine.Hex, moveOverStreetLine.HexSide, bIsrightMouse)
                            Bild1.Invalidate()
                        End If
                    Else
                        moveOverHex = hex
                        DreieckSeite = sherlock_HexSide(moveOverHex, e.X, e.Y, m_zoom)
                        If Not Projekt.StreetAnlegen(hex, DreieckSeite, bIsrightMouse) Then CenterMapOnHex(hex) Else Bild1.Invalidate()
                    End If
                Case ProgModus.AnlegeModusSelectHex
                    If Projekt.SelectedHexAnlegen(hex, bIsrightMouse) Then Bild1.Invalidate()
            End Select
        End If
        bOnEvent = False
    End Sub
    ''' <summary>
    ''' Dragging moves the grabbed item; otherwise the cursor is hit-tested for the current mode.
    ''' The results are then copied into the Old fields for the next call's change test.
    ''' </summary>
    Private Sub Bild1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bild1.MouseMove
        If bOnLoad Or bOnEvent Or bOnPrint Then Exit Sub
        bOnEvent = True
        If bMove Then
            Select Case ProgrammModus
                Case ProgModus.AnlegeModusPicture, ProgModus.AnlegeModusBackground
                    If moveOverPictureOverlay IsNot Nothing Then
                        ' Moves moveOverPictureOverlay, the overlay found by the last hover pass,
                        ' not ActivPictureOverlay set at MouseDown.
                        moveOverPictureOverlay.MovePictureOverlay(e.X, e.Y, m_zoom, ePunktType._ohne)
                        Bild1.Invalidate()
                    End If
                    ' Leaving here skips the copy into the Old fields at the end, so during an
                    ' overlay drag they keep their last hover values.
                    bOnEvent = False
                    Exit Sub

                Case ProgModus.AnlegeModusText
                    If moveOverTextOverlay IsNot Nothing Then
                        moveOverTextOverlay.MoveTextOverlay(e.X, e.Y, m_zoom, ePunktType._ohne)
                        Bild1.Invalidate()
                    End If
                    bOnEvent = False
                    Exit Sub
                Case ProgModus.AnlegeModusHexside
                    If Not moveOverHexSideLine Is Nothing Then
                        If moveOverHexSideLine.bSelected And Not moveOverHexSidePoint = -1 Then
                            ' The line moves only when sherlock_NachbarHex accepts the position;
                            ' the hexside path is rebuilt before the repaint so Paint uses the new
                            ' geometry.
                            If moveOverHexSideLine.sherlock_NachbarHex(e.X, e.Y, m_zoom) Then
                                moveOverHexSideLine.MoveHexSideLine(e.X, e.Y, m_zoom)
                                Projekt.make_HexsidePath()
                                Bild1.Invalidate()
                            End If
                        End If
                    End If
                Case ProgModus.AnlegeModusStreet
                    If Not moveOverStreetLine Is Nothing Then
                        If moveOverStreetLine.bSelected And Not moveOverStreetPoint = -1 Then
                            If moveOverStreetLine.sherlock_NachbarHex(e.X, e.Y, m_zoom) Then
                                ' The street mode picks both the line set moved and the path
                                ' rebuilt: Primary uses MoveStreetLine and make_StreetPath,
                                ' Secondary their 2 counterparts.
                                Select Case ProgrammStreetModus
                                    Case ProgStreetModus.Primary
                                        moveOverStreetLine.MoveStreetLine(e.X, e.Y, m_zoom)
                                        Projekt.make_StreetPath()
                                    Case ProgStreetModus.Secondary
                                        moveOverStreetLine.MoveStreet2Line(e.X, e.Y, m_zoom)
                                        Projekt.make_Street2Path()
                                End Select
                                Bild1.Invalidate()
                            End If
                        End If
                    End If
            End Select
        Else
            ' Hover phase: while a line is selected and no point is grabbed, first check whether
            ' the cursor is on one of its points, so the selection survives moving onto it.
            Dim bOverLinePoint As Boolean = False
            Select Case ProgrammModus
                Case ProgModus.AnlegeModusHexside
                    If Not moveOverHexSideLine Is Nothing Then
                        If moveOverHexSideLine.bSelected And (moveOverHexSidePoint = -1) Then
                            If (moveOverHexSidePoint = -1) Then
                                moveOverHexSidePoint = sherlock_Point(moveOverHexSideLine, e.X, e.Y, m_zoom)
                                ' Any index above -1 counts as a hit and skips the hex test below.
                                If moveOverHexSidePoint > -1 Then
                                    bOverLinePoint = True
                                    Bild1.Invalidate()
                                End If
                            End If
                        End If
                    End If
                Case ProgModus.AnlegeModusStreet
                    If Not moveOverStreetLine Is Nothing Then
                        If moveOverStreetLine.bSelected And (moveOverStreetPoint = -1) Then
                            If (moveOverStreetPoint = -1) Then
                                moveOverStreetPoint = sherlock_Point(moveOverStreetLine, e.X, e.Y, m_zoom)
                                If moveOverStreetPoint > -1 Then
                                    bOverLinePoint = True
                                    Bild1.Invalidate()
                                End If
                            End If
                        End If
                    End If
            End Select
            ' Away from a line point and over a real hex, any selected hexside or street line is
            ' deselected and released before the mode's hover test.
            If Not bOverLinePoint Then
                Dim hex As clsHex = sherlock_hex(moveOverHex, e.X, e.Y, m_zoom)
                Dim DreieckSeite As HEX_Side = HEX_Side.keineSeite
                If Not hex Is Projekt.nullHex And Not hex Is Nothing Then
                    If Not moveOverHexSideLine Is Nothing Then moveOverHexSideLine.bSelected = False
                    moveOverHexSideLine = Nothing
                    If Not moveOverStreetLine Is Nothing Then moveOverStreetLine.bSelected = False
                    moveOverStreetLine = Nothing

                    Select Case ProgrammModus
                        Case ProgModus.AnlegeModusTerrain
                            If Not hex Is moveOverHex Then
                                moveOverHex = hex
                                Bild1.Invalidate()
                            End If
                        Case ProgModus.AnlegeModusHexside
                            moveOverHex = hex
                            ' The line field was just cleared; the change test below compares it,
                            ' the hex and the point index with the previous move's values.
                            moveOverHexSidePoint = hex.SherlockHexsidePoint(moveOverHexSideLine, e.X, e.Y, m_zoom)
                            ' Repaints only on change, so moving within one spot causes no redraw.
                            If Not moveOverHex Is moveOverHexOld Or Not moveOverHexSideLine Is moveOverHexSideLineOld Or Not moveOverHexSidePoint = moveOverHexSidePointOld Then Bild1.Invalidate()
                        Case ProgModus.AnlegeModusStreet
                            moveOverHex = hex
                            Select Case ProgrammStreetModus
                                Case ProgStreetModus.Primary
                                    moveOverStreetPoint = hex.SherlockStreetPoint(moveOverStreetLine, e.X, e.Y, m_zoom)
                                Case ProgStreetModus.Secondary
                                    moveOverStreetPoint = hex.SherlockStreet2Point(moveOverStreetLine, e.X, e.Y, m_zoom)
                            End Select
                            If Not moveOverHex Is moveOverHexOld Or Not moveOverStreetLine Is moveOverStreetLineOld Or Not moveOverStreetPoint = moveOverStreetPointOld Then Bild1.Invalidate()
                        ' Overlay hover is tested here, so it is only updated while the cursor is
                        ' over a real hex.
                        Case ProgModus.AnlegeModusPicture, ProgModus.AnlegeModusBackground
                            moveOverPictureOverlay = sherlock_PictureOverlay(e.X, e.Y, m_zoom)
                            If Not moveOverPictureOverlay Is moveOverPictureOverlayOld Then Bild1.Invalidate()
                        Case ProgModus.AnlegeModusText
                            moveOverTextOverlay = sherlock_TextOverlay(e.X, e.Y, m_zoom)
                            If Not moveOverTextOverlay Is moveOverTextOverlayOld Then Bild1.Invalidate()
                    End Select
                End If
            End If
        End If
        ' Becomes the previous state for the next move; ModeChanged resets both sets together.
        moveOverHexOld = moveOverHex
        moveOverHexSideLineOld = moveOverHexSideLine
        moveOverHexSidePointOld = moveOverHexSidePoint
        moveOverStreetLineOld = moveOverStreetLine
        moveOverStreetPointOld = moveOverStreetPoint
        moveOverPictureOverlayOld = moveOverPictureOverlay
        moveOverTextOverlayOld = moveOverTextOverlay

        bOnEvent = False
    End Sub
    Private Sub Bild1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bild1.MouseUp
        ' Any button release ends a drag; no other state changes.
        bMove = False
    End Sub
    ''' <summary>
    ''' Draws nothing while loading or at ProgrammStart; otherwise scales by the zoom so project
    ''' coordinates fit Bild1's scaled size, draws the project, then the current mode's highlights
    ''' on top.
    ''' </summary>
    Private Sub Bild1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Bild1.Paint
        Dim PKT As clsProjekt = Projekt
        If bOnLoad Then Exit Sub
        If ProgrammModus = ProgModus.ProgrammStart Then Exit Sub
        Dim g_state As System.Drawing.Drawing2D.GraphicsState = e.Graphics.Save()
        e.Graphics.ScaleTransform(m_zoom, m_zoom)

        Projekt.Draw(e.Graphics)
        Select Case ProgrammModus
            Case ProgModus.AnlegeModusTerrain
                If Not moveOverHex Is Nothing Then moveOverHex.DrawActiv(e.Graphics)
            Case ProgModus.AnlegeModusHexside
                If Not moveOverHex Is Nothing Then moveOverHex.DrawActivHexside(e.Graphics)
                If Not moveOverHexSideLine Is Nothing Then
                    moveOverHexSideLine.DrawHighlited(e.Graphics)
                    ' A selected line is drawn again over its highlight with Draw(…, 3).
                    If moveOverHexSideLine.bSelected Then moveOverHexSideLine.Draw(e.Graphics, 3)
                End If
            Case ProgModus.AnlegeModusStreet
                If Not moveOverHex Is Nothing Then moveOverHex.DrawActivStreet(e.Graphics)
                If Not moveOverStreetLine Is Nothing Then
                    moveOverStreetLine.DrawHighlited(e.Graphics)
                    If moveOverStreetLine.bSelected Then moveOverStreetLine.Draw(e.Graphics, 3)
                End If

            Case ProgModus.AnlegeModusPicture, ProgModus.AnlegeModusBackground
                ' The hovered overlay gets the hover highlight only when it is not the active one,
                ' which is drawn with DrawAktiv instead.
                If Not moveOverPictureOverlay Is Nothing And Not moveOverPictureOverlay Is ActivPictureOverlay Then moveOverPictureOverlay.DrawHighlited(e.Graphics)
                If Not ActivPictureOverlay Is Nothing Then ActivPictureOverlay.DrawAktiv(e.Graphics)
            Case ProgModus.AnlegeModusText
                If Not moveOverTextOverlay Is Nothing And Not moveOverTextOverlay Is ActivTextOverlay Then moveOverTextOverlay.DrawHighlited(e.Graphics)
                If Not ActivTextOverlay Is Nothing Then ActivTextOverlay.DrawAktiv(e.Graphics)
            Case ProgModus.AnlegeModusSelectHex
                ' Every hex in the shared tSelectedHex collection is drawn with DrawActiv.
                For Each hex As clsHex In tSelectedHex
                    hex.DrawActiv(e.Graphics)
                Next
        End Select

        e.Graphics.Restore(g_state)
    End Sub
    Public Sub vRefresh()
        Bild1.Invalidate()
    End Sub

    ''' <summary>
    ''' Scrolls the panel so the hex centre sits in the middle of the client area. Example: Mitte
    ''' (400, 300), zoom 2 and a 600 × 400 client give a scroll position of (800 − 300, 600 − 200) =
    ''' (500, 400).
    ''' </summary>
    Public Sub CenterMapOnHex(ByRef hex As clsHex)
        If bOnLoad Or bOnCenterMap Then Exit Sub
        bOnCenterMap = True

        ' Nothing or nullHex leaves the view as it is; the guard flag is reset before leaving.
        If hex Is Projekt.nullHex Or hex Is Nothing Then
            bOnCenterMap = False
            Exit Sub
        End If

        Dim w As Single = Projekt.MaxPoint.X * m_zoom
        Dim h As Single = Projekt.MaxPoint.Y * m_zoom
        Dim newX As Single = (hex.Mitte.X * m_zoom) - (Me.ClientSize.Width / 2)
        Dim newY As Single = (hex.Mitte.Y * m_zoom) - (Me.ClientSize.Height / 2)
        Dim scroll As New Point(newX, newY)
        Panel.AutoScrollPosition = scroll
        bOnCenterMap = False
        Bild1.Invalidate()
    End Sub
    ''' <summary>
    ''' Zooms around the view centre: the hex at the centre is found at the old zoom, the zoom is
    ''' switched, Bild1 resized and the panel scrolled so that hex is centred again.
    ''' </summary>
    Public Sub centerZoomOnHex(ByVal value As Single)
        If Projekt Is Nothing Then Exit Sub
        If bOnLoad Or bOnCenterMap Then Exit Sub
        bOnCenterMap = True


        Dim Newh As Int32, neww As Int32, newhex As clsHex, newX As Single, newY As Single, scroll As Point
        ' AutoScrollPosition reads back negative, so subtracting it adds the offset: client width
        ' 600 and X −200 give 300 + 200 = 500 pixels into Bild1.
        newX = Me.ClientSize.Width / 2 - Panel.AutoScrollPosition.X
        newY = Me.ClientSize.Height / 2 - Panel.AutoScrollPosition.Y
        ' The hit test runs before m_zoom changes, so the pixel position is read at the zoom it
        ' was drawn with.
        newhex = sherlock_hex(oldhex, newX, newY, m_zoom)
        Dim fAlterZoom As Single = m_zoom
        m_zoom = value
        ' With no hex at the centre the old zoom is put back and the Zoom property applies the new
        ' one without re-centring; bOnCenterMap is cleared first.
        If newhex Is Nothing Then
            bOnCenterMap = False
            m_zoom = fAlterZoom
            Zoom = value
            Exit Sub
        End If
        oldhex = newhex

        neww = (Projekt.MaxPoint.X + Projekt.fHalbeRandBreite - Projekt.X_RandBreite) * m_zoom
        Newh = (Projekt.MaxPoint.Y) * m_zoom
        ' Resizing and scrolling are skipped when either dimension would exceed MaximumMapsize, and
        ' the zoom stays as it was.
        If neww <= MaximumMapsize And Newh <= MaximumMapsize Then
            ' Layout is suspended while size and scroll change together, and the panel's layout is
            ' resumed last so it is performed once.
            Bild1.SuspendLayout()
            Panel.SuspendLayout()
            Bild1.Width = neww
            Bild1.Height = Newh
            ' Same centring as CenterMapOnHex at the new zoom: Mitte.X 400, zoom 2 and width 600
            ' give 500.
            newX = (newhex.Mitte.X * m_zoom) - (Me.ClientSize.Width / 2)
            newY = (newhex.Mitte.Y * m_zoom) - (Me.ClientSize.Height / 2)

            scroll.X = newX : scroll.Y = newY
            Panel.AutoScrollPosition = scroll
            Bild1.ResumeLayout(False)
            Bild1.Invalidate()
            Panel.ResumeLayout(True)
        Else
            m_zoom = fAlterZoom
        End If
        bOnCenterMap = False
    End Sub
    Public Property Zoom() As Single
        Get
            ' Without a project the getter leaves through Exit Property and returns 0, the Single
            ' default.
            If Projekt Is Nothing Then Exit Property
            Return m_zoom
        End Get
        Set(ByVal value As Single)
            Try
                Dim fAlterZoom As Single = m_zoom
                ' m_zoom is stored before the project check, so a zoom set with no project loaded
                ' is still used later by init.
                m_zoom = value
                If Projekt Is Nothing Then Exit Property
                Dim neww As Int32, Newh As Int32
                neww = (Projekt.MaxPoint.X + Projekt.fHalbeRandBreite - Projekt.X_RandBreite) * m_zoom
                Newh = (Projekt.MaxPoint.Y) * m_zoom
                ' If either size would exceed MaximumMapsize the old zoom is restored and Bild1
                ' keeps its size.
                If neww <= MaximumMapsize And Newh <= MaximumMapsize Then
                    Bild1.SuspendLayout()
                    Bild1.Width = neww
                    Bild1.Height = Newh
                    Bild1.ResumeLayout()
                    Bild1.Invalidate()
                Else
                    m_zoom = fAlterZoom
                End If
            Catch ex As Exception
                ' Any exception goes to Fehler with empty text instead of reaching the caller.
                Fehler(ex, "")
            End Try
        End Set
    End Property
End Class
