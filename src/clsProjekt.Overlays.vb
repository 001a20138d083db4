Partial Public Class clsProjekt

#Region "Bilder und Texte"
    ''' <summary>
    ''' Left click: a new placement of the active picture of the current list (backgrounds in the
    ''' background mode), centred on the click (map units = pixels / zoom) and turned by winkel, or
    ''' by a random angle when the tab asks for one. Without an active picture nothing is placed.
    ''' Right click: overlay, the one under the pointer, is removed and Nothing comes back.
    ''' </summary>
    Public Function PictureOverlaysAnlegen(ByRef overlay As clsPictureOverlay, ByVal x As Single, ByVal y As Single, ByVal zoom As Single, ByVal winkel As Integer, ByVal bRight As Boolean) As clsPictureOverlay
        Dim liste As vListe = Nothing
        Dim layer As clsLayer = Nothing
        Dim bBackground As Boolean = (ProgrammModus = ProgModus.AnlegeModusBackground)
        If bBackground Then
            liste = tBackgroundPictures
            layer = LayerBackgroundPictureOverlays
        Else
            PictureListe(liste, layer)
        End If

        If bRight Then
            If overlay IsNot Nothing Then
                layer.DeleteItem(overlay)
                bHaveToSave()
            End If
            Return Nothing
        End If
        If liste.ActivItem Is Nothing Then Return Nothing

        Dim ov As New clsPictureOverlay(liste.ActivItem)
        ov.Left = x / zoom - ov.Width / 2
        ov.Top = y / zoom - ov.Height / 2
        If bBackground And bRandomBackgroundWinkel Then
            ov.vWinkel = randomBackgroundWinkel()
        ElseIf Not bBackground And bRandomWinkel Then
            ov.vWinkel = randomWinkel()
        Else
            ov.vWinkel = winkel
        End If
        layer.AddItem(ov)
        bHaveToSave()
        Return ov
    End Function

    ''' <summary>
    ''' As PictureOverlaysAnlegen, for the active item of tText, or of tTopText while bTopText is
    ''' set. The click is the centre of the label; its size is measured on the first Draw.
    ''' </summary>
    Public Function TextOverlaysAnlegen(ByRef overlay As clsTextOverlay, ByVal x As Single, ByVal y As Single, ByVal zoom As Single, ByVal winkel As Integer, ByVal bRight As Boolean) As clsTextOverlay
        Dim liste As vListe = tText
        Dim layer As clsLayer = LayertTextOverlays
        If bTopText Then
            liste = tTopText
            layer = LayertTopTextOverlays
        End If

        If bRight Then
            If overlay IsNot Nothing Then
                layer.DeleteItem(overlay)
                bHaveToSave()
            End If
            Return Nothing
        End If
        If liste.ActivItem Is Nothing Then Return Nothing

        Dim ov As New clsTextOverlay(liste.ActivItem)
        ov.PositionX = x / zoom
        ov.PositionY = y / zoom
        If bRandomTextWinkel Then ov.vWinkel = randomTextWinkel() Else ov.vWinkel = winkel
        layer.AddItem(ov)
        bHaveToSave()
        Return ov
    End Function

    ''' <summary>
    ''' After the content or the font of text changed, its placements in layer are measured anew
    ''' on the next Draw (a width of 0 marks the size as unknown) and stay centred where they are.
    ''' </summary>
    Public Sub TextOverlaysAnpassen(ByRef text As vItem, ByRef layer As clsLayer)
        For Each ov As clsTextOverlay In layer.tDrawItems
            If ov.vText Is text Then ov.Width = 0
        Next
        bHaveToSave()
    End Sub

    ''' <summary>
    ''' The picture list and the layer of the overlay mode; the result is the picture art for that
    ''' list.
    ''' </summary>
    Private Function PictureListe(ByRef liste As vListe, ByRef layer As clsLayer) As ePictureOverlayArt
        Select Case ProgrammOverlayModus
            Case ProgOverlayModus.UnderlayModus
                liste = tUnderlays
                layer = LayerPictureUnderlays
                Return ePictureOverlayArt.UnderLay
            Case ProgOverlayModus.TopLayerModus
                liste = tTopLayers
                layer = LayerPictureTopLayers
                Return ePictureOverlayArt.TopLayer
            Case Else
                liste = tOverlays
                layer = LayerPictureOverlays
                Return ePictureOverlayArt.Overlay
        End Select
    End Function
#End Region

#Region "Selected Hex"
    ''' <summary>
    ''' Left adds the hex to tSelectedHex, right takes it out. True when the selection changed.
    ''' </summary>
    Public Function SelectedHexAnlegen(ByRef hex As clsHex, ByVal bRight As Boolean) As Boolean
        If bRight Then Return tSelectedHex.Remove(hex)
        If tSelectedHex.Contains(hex) Then Return False
        tSelectedHex.Add(hex)
        Return True
    End Function

    ''' <summary>
    ''' Renders the selected hexes as FRMTerrainSelect's preview shows them (terrain of
    ''' tEditWithTerrainList or white, the ticked features, opt_PictureChangeColor behind,
    ''' opt_BildVergrößerungsFaktor times larger). The change colour becomes transparent; the
    ''' picture joins the current picture list as its active item, is placed over the hexes and
    ''' goes to the image editor.
    ''' </summary>
    Public Sub EditBitmapFromSelectedHex(ByVal bHexsides As Boolean, ByVal bRoads As Boolean, ByVal bSecondaryRoads As Boolean, ByVal bCenterdots As Boolean, ByVal bHexgrid As Boolean)
        ' The dialog empties the selection when the picture would be too large.
        If tSelectedHex.Count = 0 Then Exit Sub
        Dim liste As vListe = Nothing
        Dim layer As clsLayer = Nothing
        Dim art As ePictureOverlayArt = PictureListe(liste, layer)
        Dim nFaktor As Integer = Options.opt_BildVergrößerungsFaktor

        ' Box and name as FRMTerrainSelect.init finds them: l, t left and top, r, b right and
        ' bottom edges, s0..z1 the first and last column and row.
        Dim l As Single = 100000000, t As Single = 100000000, r As Single = 0, b As Single = 0
        Dim s0 As Integer = 99999999, z0 As Integer = 99999999, s1 As Integer = 0, z1 As Integer = 0
        For Each hex As clsHex In tSelectedHex
            l = Math.Min(l, hex.RectangleF.Left)
            t = Math.Min(t, hex.RectangleF.Top)
            r = Math.Max(r, hex.Xobenlinks.X + hex.RectangleF.Width)
            b = Math.Max(b, hex.XuntenRechts.Y)
            s0 = Math.Min(s0, hex.fnr_Spalte)
            z0 = Math.Min(z0, hex.fnr_Zeile)
            s1 = Math.Max(s1, hex.fnr_Spalte)
            z1 = Math.Max(z1, hex.fnr_Zeile)
        Next
        If ProgrammOverlayModus = ProgOverlayModus.TopLayerModus Then
            l -= Options.opt_HexGridWidth / 2
            t -= Options.opt_HexGridWidth / 2
            r += Options.opt_HexGridWidth / 2
            b += Options.opt_HexGridWidth / 2
        End If
        Dim sPicName As String = "Hex " & m_HexFeld(s0, z0).sName
        If s1 <> s0 Or z1 <> z0 Then sPicName &= " - " & m_HexFeld(s1, z1).sName

        ' The same drawing as the preview's Bild1_Paint.
        Dim bmp As New Bitmap(CInt(r - l) * nFaktor, CInt(b - t) * nFaktor)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Options.opt_PictureChangeColor)
        g.ScaleTransform(nFaktor, nFaktor)
        g.TranslateTransform(0 - l, 0 - t)
        For Each hex As clsHex In tSelectedHex
            If tEditWithTerrainList.ActivItem.sName = "Leave it blank" Then
                hex.DrawWhite(g)
            Else
                hex.DrawTerrain(g, tEditWithTerrainList.ActivItem)
            End If
        Next
        If bHexsides Then LayerHexSides.Draw(g)
        If bSecondaryRoads Then LayerStreets2.Draw(g)
        If bRoads Then LayerStreets.Draw(g)
        If bCenterdots Then HexCenterdotLayer.Draw(g)
        If bHexgrid Then HexGridLayer.Draw(g)
        g.Dispose()
        ' Like black in GetTransparentImageFromFile, the change colour is see-through.
        bmp.MakeTransparent(Options.opt_PictureChangeColor)

        Dim pic As New clsPicture(bmp, art)
        pic.bFromSelectedHex = True
        pic.sName = sPicName
        liste.Add(pic.g)
        liste.hitItem(pic.g)

        ' clsPictureOverlay.New makes it the bitmap size / opt_BildVergrößerungsFaktor, so at
        ' (l, t) every pixel lies on the map point it was drawn from.
        Dim ov As New clsPictureOverlay(pic.g)
        ov.Left = l
        ov.Top = t
        layer.AddItem(ov)
        bHaveToSave()
        ' The dialog's OK reads "open in external Imageeditor".
        EditPictureFromOverlay(pic.g)
    End Sub
#End Region

#Region "Edit Bitmap"
    ''' <summary>
    ''' Hands the picture's bitmap to the image editor in a temporary file and waits until the
    ''' editor is closed; the file then becomes the picture's image, which every placement draws.
    ''' Overlay pictures go out on their see-through colour (black, or the change colour for those
    ''' made from selected hexes) and come back with it made transparent, as a loaded file does.
    ''' </summary>
    Public Sub EditPictureFromOverlay(ByRef picture As vItem)
        If picture Is Nothing Then Exit Sub
        Dim pic As clsPicture = picture
        Dim bBackground As Boolean = (pic.PictureOverlayArt = ePictureOverlayArt.Background)
        Dim cDurchsichtig As Color = Color.Black
        If pic.bFromSelectedHex Then cDurchsichtig = Options.opt_PictureChangeColor
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "Bitmap" & tStr(pic.nID) & ".png")

        Dim bmp As New Bitmap(pic.Bild.Width, pic.Bild.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        If Not bBackground Then g.Clear(cDurchsichtig)
        g.DrawImage(pic.Bild, 0, 0, bmp.Width, bmp.Height)
        g.Dispose()
        bmp.Save(sFile, Imaging.ImageFormat.Png)
        bmp.Dispose()

        ' The image editor is started by name (a document alone does not open everywhere).
        Process.Start("mspaint", """" & sFile & """").WaitForExit()

        Dim img As Image = Nothing
        If GetImageFromFile(sFile, img) Then
            If Not bBackground Then DirectCast(img, Bitmap).MakeTransparent(cDurchsichtig)
            pic.Bild = img
            bHaveToSave()
        End If
        IO.File.Delete(sFile)
        If vEineMap IsNot Nothing Then vEineMap.vRefresh()
    End Sub
#End Region

End Class
