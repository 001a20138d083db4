Partial Public Class clsProjekt

#Region "Karte leeren"
    ''' <summary>
    ''' Edit > Clear Map: the same field size with every hex on the ground terrain and no hexsides,
    ''' roads, placed pictures or texts. The item lists stay.
    ''' </summary>
    Public Sub ClearTheMap()
        ClearMap(fnr_Kartenbreite, fnr_Kartenhöhe)
        bHaveToSave()
        If vEineMap IsNot Nothing Then vEineMap.vRefresh()
        If vEineMiniMap IsNot Nothing Then vEineMiniMap.update_Karte()
    End Sub

    ''' <summary>
    ''' An empty field with last column Spalten and last row Zeilen (count - 1, as in New). FRMMain
    ''' calls it after loading a library, so the new map keeps the library's lists.
    ''' </summary>
    Public Sub ClearMap(ByVal Spalten As Integer, ByVal Zeilen As Integer)
        makeHexFeld(Spalten, Zeilen)
        LayerBackgroundPictureOverlays.DeleteAllItems()
        LayerPictureUnderlays.DeleteAllItems()
        LayerPictureOverlays.DeleteAllItems()
        LayerPictureTopLayers.DeleteAllItems()
        LayertTextOverlays.DeleteAllItems()
        LayertTopTextOverlays.DeleteAllItems()
        Make_HexNames()
    End Sub
#End Region

#Region "Größe und Verschieben"
    ''' <summary>
    ''' Edit > Size, after fnr_Kartenbreite, fnr_Kartenhöhe and makeecken hold the new values:
    ''' the hexes inside the new size stay with their content, the others are dropped and new
    ''' places get new ground hexes. HexGrößeÄndern must follow, it scales the lines of the hexes
    ''' that stayed and builds those of the new ones.
    ''' </summary>
    Public Sub KartenGrößeÄndern()
        HexFeldUmbauen(Nothing)
        rGeländeEditierRing.initialisieren(Math.Max(fnr_Kartenbreite, fnr_Kartenhöhe))
    End Sub

    ''' <summary>
    ''' Scales (veränderung = new hex size / old) and shifts the lines of the hexes that stayed,
    ''' clears their sides towards the border and towards new hexes, gives the new hexes their
    ''' lines, moves the placed pictures and texts the same way (those that leave the board are
    ''' dropped) and rebuilds names and paths.
    ''' </summary>
    Public Sub HexGrößeÄndern(ByVal veränderung As Single, ByVal shiftX As Single, ByVal shiftY As Single)
        ' All old lines are scaled before any side is rebuilt, as the setters take the end points
        ' from the neighbours' lines.
        For Each h As clsHex In tHex
            If Not h.bFreeBool Then h.Verändern(veränderung, shiftX, shiftY, nullHexside, nullStreet, nullHex)
        Next
        For Each h As clsHex In tHex
            h.VerändernStreet(veränderung, shiftX, shiftY, nullHexside, nullStreet, nullHex)
        Next
        For Each h As clsHex In tHex
            If h.bFreeBool Then
                h.init(nullHexside, nullStreet, nullHex)
                h.bFreeBool = False
            End If
        Next

        LayerBackgroundPictureOverlays.GrößeÄndern(veränderung, shiftX, shiftY)
        LayerPictureUnderlays.GrößeÄndern(veränderung, shiftX, shiftY)
        LayerPictureOverlays.GrößeÄndern(veränderung, shiftX, shiftY)
        LayerPictureTopLayers.GrößeÄndern(veränderung, shiftX, shiftY)
        LayertTextOverlays.GrößeÄndern(veränderung, shiftX, shiftY)
        LayertTopTextOverlays.GrößeÄndern(veränderung, shiftX, shiftY)

        Make_HexNames()
        make_TerrainPath()
        make_HexsidePath()
        make_StreetPath()
        make_Street2Path()
        bHaveToSave()
    End Sub

    ''' <summary>
    ''' Moves every hex with its terrain, hexsides and roads one step in Richtung, and the placed
    ''' pictures and texts by the same distance. What leaves the board is dropped, the places left
    ''' empty get ground hexes.
    ''' </summary>
    Public Sub ShiftMap(ByVal Richtung As RichtungType)
        Dim e As Hexecken = dieEcken
        Dim Schritt As NachbarSchritt
        Dim dx As Single
        Dim dy As Single
        ' One step is a fixed distance: a column is 3X wide, a row 2b high and the odd columns
        ' stand half a row lower.
        Select Case Richtung
            Case RichtungType.N
                Schritt = AddressOf CompN : dy = -e.hmaxy
            Case RichtungType.NO
                Schritt = AddressOf CompNO : dx = e.hmaxx : dy = -e.mittelinks.Y
            Case RichtungType.SO
                Schritt = AddressOf CompSO : dx = e.hmaxx : dy = e.mittelinks.Y
            Case RichtungType.S
                Schritt = AddressOf CompS : dy = e.hmaxy
            Case RichtungType.SW
                Schritt = AddressOf CompSW : dx = -e.hmaxx : dy = e.mittelinks.Y
            Case RichtungType.NW
                Schritt = AddressOf CompNW : dx = -e.hmaxx : dy = -e.mittelinks.Y
            Case Else
                Exit Sub
        End Select
        HexFeldUmbauen(Schritt)
        HexGrößeÄndern(1, dx, dy)
        If vEineMap IsNot Nothing Then vEineMap.vRefresh()
        If vEineMiniMap IsNot Nothing Then vEineMiniMap.update_Karte()
    End Sub

    ''' <summary>
    ''' Puts every hex at its place moved by Schritt (Nothing: the same place) in a field of
    ''' fnr_Kartenbreite x fnr_Kartenhöhe. Hexes off the field are dropped; those that stay get
    ''' nSize 1 and bFreeBool False, the empty places new ground hexes with bFreeBool True, as
    ''' clsHex.VerändernStreet expects. Then the hexes are placed and linked anew.
    ''' </summary>
    Private Sub HexFeldUmbauen(ByVal Schritt As NachbarSchritt)
        Dim alt As vListe = tHex
        ReDim m_HexFeld(fnr_Kartenbreite, fnr_Kartenhöhe)
        tHex = New vListe("Hex", "Hexes")
        For Each h As clsHex In alt
            Dim s As Integer = h.fnr_Spalte
            Dim z As Integer = h.fnr_Zeile
            If Schritt IsNot Nothing Then Schritt(s, z)
            If onBoard(s, z) Then
                h.fnr_Spalte = s
                h.fnr_Zeile = z
                h.nSize = 1
                h.bFreeBool = False
                m_HexFeld(s, z) = h
            End If
        Next
        For s As Integer = 0 To fnr_Kartenbreite
            For z As Integer = 0 To fnr_Kartenhöhe
                If m_HexFeld(s, z) Is Nothing Then
                    Dim h As New clsHex(nullHexside, nullStreet)
                    h.fnr_Spalte = s
                    h.fnr_Zeile = z
                    h.fid_Terrain = tTerrain.DefaultItem
                    h.bFreeBool = True
                    m_HexFeld(s, z) = h
                End If
                tHex.Add(m_HexFeld(s, z).g)
            Next
        Next
        makeHexGeometrie()
    End Sub
#End Region

End Class
