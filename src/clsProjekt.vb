''' <summary>
''' The open map: the hex field, the item lists, the layers that draw them and the view options.
''' Stored whole with BinaryFormatter by SaveProjekt and LoadProjekt.
''' </summary>
<Serializable()> _
Partial Public Class clsProjekt

#Region "Member"
    ''' <summary>
    ''' Indexed (column, row) with both bounds inclusive: columns run 0 to fnr_Kartenbreite and rows
    ''' 0 to fnr_Kartenhöhe.
    ''' </summary>
    Public m_HexFeld(,) As clsHex
    ''' <summary>
    ''' These hold the last column and row index, not counts, so onBoard compares with &lt;=.
    ''' </summary>
    Public fnr_Kartenbreite As Integer
    Public fnr_Kartenhöhe As Integer
    Public fHexgröße As Single
    Public fHexgrößeMM As Single
    Public sName As String = ""
    Public sFilename As String = ""
    Public Options As clsOptions

    Private dieEcken As Hexecken
    ''' <summary>
    ''' Both are set by makeHexGeometrie from the rectangles of all hexes. MinPoint.Y stays 0, so
    ''' bOnBoardPoint always measures from the top edge y = 0.
    ''' </summary>
    Public MinPoint As PointF
    Public MaxPoint As PointF
    ''' <summary>
    ''' X_RandBreite is the hex size X. fRandBreite is one hex height (2·X·√3), and fHalbeRandBreite
    ''' is half of that. For X = 10 these are 10, 34.64 and 17.32.
    ''' </summary>
    Public X_RandBreite As Single
    Public fRandBreite As Single
    Public fHalbeRandBreite As Single

    ''' <summary>
    ''' These are the shared "none" objects. nullHexside and nullStreet are in no item list, so
    ''' make_HexsidePath never builds a path for them. make_oneStreetPath and make_oneStreet2Path
    ''' exit on them.
    ''' </summary>
    Public nullHex As clsHex
    Public nullHexside As clsHexsideTerrain
    Public nullStreet As clsStreet

    ''' <summary>
    ''' Built in makeHexFeld with columns outer and rows inner. Path building and the Draw helpers
    ''' walk every hex in this order.
    ''' </summary>
    Public tHex As vListe
    Public tTerrain As vListe
    Public tHexSides As vListe
    Public tStreets As vListe
    Public tStreets2 As vListe
    Public tUnderlays As vListe
    Public tOverlays As vListe
    Public tTopLayers As vListe
    Public tText As vListe
    Public tTopText As vListe
    Public tBackgroundPictures As vListe

    Public LayerBackgroundPictureOverlays As clsLayer
    Public LayerPictureUnderlays As clsLayer
    Public LayerPictureOverlays As clsLayer
    Public LayerPictureTopLayers As clsLayer
    Public LayertTextOverlays As clsLayer
    Public LayertTopTextOverlays As clsLayer
    Public LayerHexSides As clsLayer
    Public LayerStreets As clsLayer
    Public LayerStreets2 As clsLayer
    Public HexGridLayer As clsHexGridLayer
    Public HexCenterdotLayer As clsHexCenterdotLayer
    Public HexNumberLayer As clsHexNumberLayer
    Public RandLayer As clsRandLayer

    ''' <summary>
    ''' nTransparentLevel is the level passed to makeTransparent. nTransparentValue is derived from
    ''' it and kept between 0 and 255 by the rounding there.
    ''' </summary>
    Public nTransparentLevel As Integer
    Public nTransparentValue As Integer = 255
    Public bTransparentOFF As Boolean = True

    Private m_bHaveToSave As Boolean
#End Region

#Region "New"
    ''' <summary>
    ''' Spalten and Zeilen are the last indexes, as FRMMain passes count - 1. Every hex starts with
    ''' the ground terrain, which is the first of tTerrain.
    ''' </summary>
    Public Sub New(ByVal Spalten As Integer, ByVal Zeilen As Integer, ByVal HexSize As Single, ByVal HexSizeMM As Single, ByVal GrundFarbe As Color)
        fHexgröße = HexSize
        fHexgrößeMM = HexSizeMM

        ' The "none" objects must exist before the field is built, because every hex and nullHex
        ' take them in their constructor and in init.
        nullHexside = New clsHexsideTerrain
        nullHexside.sName = "none"
        nullStreet = New clsStreet
        nullStreet.sName = "none"

        tTerrain = New vListe("Terrain", "Terrains")
        tHexSides = New vListe("Hexside", "Hexsides")
        tStreets = New vListe("Road", "Roads")
        tStreets2 = New vListe("Road", "Roads")
        tUnderlays = New vListe("Underlay", "Underlays")
        tOverlays = New vListe("Overlay", "Overlays")
        tTopLayers = New vListe("Top-Layer", "Top-Layers")
        tText = New vListe("Text", "Texts")
        tTopText = New vListe("Top-Text", "Top-Texts")
        tBackgroundPictures = New vListe("Background", "Backgrounds")

        Dim Grund As New clsTerrain
        Grund.vColor = GrundFarbe
        Grund.sName = "Ground"
        ' Ground has to be in tTerrain before makeHexFeld, because every new hex and nullHex get
        ' tTerrain.DefaultItem.
        tTerrain.Add(Grund.g)

        LayerBackgroundPictureOverlays = New clsLayer("Background", "Backgrounds", tBackgroundPictures)
        LayerPictureUnderlays = New clsLayer("Underlay", "Underlays", tUnderlays)
        LayerPictureOverlays = New clsLayer("Overlay", "Overlays", tOverlays)
        LayerPictureTopLayers = New clsLayer("Top-Layer", "Top-Layers", tTopLayers)
        LayertTextOverlays = New clsLayer("Text", "Texts", tText)
        LayertTopTextOverlays = New clsLayer("Top-Text", "Top-Texts", tTopText)
        LayerHexSides = New clsLayer(tHexSides)
        LayerStreets = New clsLayer(tStreets)
        LayerStreets2 = New clsLayer(tStreets2)
        HexGridLayer = New clsHexGridLayer
        HexCenterdotLayer = New clsHexCenterdotLayer
        HexNumberLayer = New clsHexNumberLayer
        RandLayer = New clsRandLayer

        ' Options is created before makeecken, so makeecken finds it and passes the border width
        ' on.
        Options = New clsOptions
        ' Must run before makeHexFeld: makeHexGeometrie reads dieEcken, X_RandBreite and
        ' fHalbeRandBreite to place the hexes.
        makeecken(HexSize)
        makeHexFeld(Spalten, Zeilen)
    End Sub

    ''' <summary>
    ''' Builds a field of new hexes on the ground terrain, links the neighbours and sets every
    ''' hexside and road to none.
    ''' </summary>
    Private Sub makeHexFeld(ByVal Spalten As Integer, ByVal Zeilen As Integer)
        fnr_Kartenbreite = Spalten
        fnr_Kartenhöhe = Zeilen
        ' nullHex stands for every neighbour off the map. It is created fresh for each field and
        ' is in neither tHex nor m_HexFeld.
        nullHex = New clsHex(nullHexside, nullStreet)
        ' Keeps nullHex's nSize far from 0, the value make_TerrainPath reads as a hex not yet in
        ' any patch.
        nullHex.nSize = 99999999
        nullHex.fid_Terrain = tTerrain.DefaultItem
        ' The arguments are last indexes, so the field has Spalten+1 columns and Zeilen+1 rows. A
        ' 10 by 8 map arrives as 9, 7 and holds 80 hexes.
        ReDim m_HexFeld(Spalten, Zeilen)
        tHex = New vListe("Hex", "Hexes")
        For s As Integer = 0 To Spalten
            For z As Integer = 0 To Zeilen
                Dim h As New clsHex(nullHexside, nullStreet)
                h.fnr_Spalte = s
                h.fnr_Zeile = z
                h.fid_Terrain = tTerrain.DefaultItem
                m_HexFeld(s, z) = h
                tHex.Add(h.g)
            Next
        Next
        ' Every hex is placed and linked to its neighbours before init runs on any of them.
        makeHexGeometrie()
        For Each h As clsHex In tHex
            h.init(nullHexside, nullStreet, nullHex)
        Next
        ' The paths are built last, from hexes that are placed, linked and initialised.
        make_TerrainPath()
        make_HexsidePath()
        make_StreetPath()
        make_Street2Path()
    End Sub

    ''' <summary>
    ''' Places every hex (columns 3X apart, even columns half a hex higher), links its six
    ''' neighbours (nullHex off the map) and sets MinPoint and MaxPoint to the extent of all hexes.
    ''' </summary>
    Private Sub makeHexGeometrie()
        Dim e As Hexecken = dieEcken
        ' MinPoint.X starts at Single.MaxValue, so the first hex always lowers it. The Y values
        ' are only raised, and MinPoint.Y is never changed.
        MinPoint = New PointF(Single.MaxValue, 0)
        MaxPoint = New PointF(0, 0)
        For Each h As clsHex In tHex
            Dim s As Integer = h.fnr_Spalte
            Dim z As Integer = h.fnr_Zeile
            ' Worked example for X = 10: 10 + 17.32 − 40/2 + s·30 gives x = 7.32 + 30s. With y =
            ' z·34.64, an odd column adds mittelinks.Y = 17.32.
            Dim x As Single = X_RandBreite + fHalbeRandBreite - e.mitterechts.X / 2 + s * e.hmaxx
            Dim y As Single = z * e.hmaxy
            If Not gerade(s) Then y += e.mittelinks.Y
            h.makeEcken(x, y, e)
            If h.RectangleF.Left < MinPoint.X Then MinPoint.X = h.RectangleF.Left
            If h.RectangleF.Right > MaxPoint.X Then MaxPoint.X = h.RectangleF.Right
            If h.RectangleF.Bottom > MaxPoint.Y Then MaxPoint.Y = h.RectangleF.Bottom

            ' s and z reach NachbarHex by value, so each Comp step moves only a copy, and h's own
            ' column and row stay as they are.
            h.m_Np = NachbarHex(s, z, AddressOf CompN)
            h.m_NOp = NachbarHex(s, z, AddressOf CompNO)
            h.m_SOp = NachbarHex(s, z, AddressOf CompSO)
            h.m_Sp = NachbarHex(s, z, AddressOf CompS)
            h.m_SWp = NachbarHex(s, z, AddressOf CompSW)
            h.m_NWp = NachbarHex(s, z, AddressOf CompNW)
        Next
    End Sub

    ''' <summary>
    ''' A step moves the given column and row in place to the neighbour in one direction.
    ''' </summary>
    Private Delegate Sub NachbarSchritt(ByRef spa As Integer, ByRef zeil As Integer)

    ''' <summary>
    ''' A step that leaves the board yields nullHex, so a neighbour field is never Nothing, even at
    ''' the edge.
    ''' </summary>
    Private Function NachbarHex(ByVal s As Integer, ByVal z As Integer, ByVal Schritt As NachbarSchritt) As clsHex
        Schritt(s, z)
        If onBoard(s, z) Then Return m_HexFeld(s, z)
        Return nullHex
    End Function

    ''' <summary>
    ''' Sets the module's hex measures for hexes of size X, the same layout FRMneu.makeTestEcken
    ''' shows: corners X..3X wide at top and bottom, 4X at the middle, 2·X·√3 high.
    ''' </summary>
    Public Sub makeecken(ByVal X As Single)
        ' Worked example for X = 10: l = 20 and b = 17.32. The top corners sit at x 10 and 30, the
        ' middle corners at x 0 and 40, and the bottom corners at y 34.64. The column step hmaxx
        ' is 30, the row step hmaxy is 34.64, and ZweiDrittel is 17.32/4·3 = 12.99.
        Dim l As Single = 2 * X
        Dim b As Single = X * CSng(Math.Sqrt(3))
        dieEcken.obenlinks = New PointF(l - X, 0)
        dieEcken.obenrechts = New PointF(l + X, 0)
        dieEcken.mittelinks = New PointF(0, b)
        dieEcken.mitterechts = New PointF(l * 2, b)
        dieEcken.untenlinks = New PointF(l - X, b * 2)
        dieEcken.untenRechts = New PointF(l + X, b * 2)
        dieEcken.hmaxx = dieEcken.obenrechts.X
        dieEcken.hmaxy = b * 2
        dieEcken.HexBreite = l + X
        dieEcken.HexHöhe = b * 2
        dieEcken.ZweiDrittel = dieEcken.mittelinks.Y / 4 * 3
        ' The border around the map is one hex height wide. Its pens, where they exist, get that
        ' width below.
        X_RandBreite = X
        fRandBreite = dieEcken.hmaxy
        fHalbeRandBreite = fRandBreite / 2
        setModulMaße()
        If Options IsNot Nothing Then
            Options.fRandBreite = fRandBreite
            If Options.opt_TopBorderPen IsNot Nothing Then Options.opt_TopBorderPen.Width = fRandBreite
            If Options.opt_LeftBorderPen IsNot Nothing Then Options.opt_LeftBorderPen.Width = fRandBreite
        End If
    End Sub

    ''' <summary>
    ''' The module keeps the measures of the open map for sherlock_hex and the random walks.
    ''' </summary>
    Private Sub setModulMaße()
        ' These are module fields shared by all code that reads them, so they always carry the
        ' measures of the map that set them last.
        dieHexecken = dieEcken
        fRandomWalkHexSize = X_RandBreite
    End Sub

    ''' <summary>
    ''' BinaryFormatter stores only instance fields, so after loading, the module measures must be
    ''' set again from the restored dieEcken.
    ''' </summary>
    <System.Runtime.Serialization.OnDeserialized()> _
    Private Sub AfterDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)
        setModulMaße()
    End Sub
#End Region

#Region "Default und Board"
    ''' <summary>
    ''' There is no range check here; indexes outside the field throw. Callers with arbitrary
    ''' coordinates test onBoard first.
    ''' </summary>
    Default Public ReadOnly Property Hex(ByVal Spalte As Integer, ByVal Zeile As Integer) As clsHex
        Get
            Return m_HexFeld(Spalte, Zeile)
        End Get
    End Property

    Public Function onBoard(ByVal Spalte As Integer, ByVal Zeile As Integer) As Boolean
        Return Spalte >= 0 And Zeile >= 0 And Spalte <= fnr_Kartenbreite And Zeile <= fnr_Kartenhöhe
    End Function

    Public Function bOnBoardPoint(ByVal x As Single, ByVal y As Single) As Boolean
        ' This tests the rectangle of all hexes, not the hex shapes. A point in a corner gap
        ' between edge hexes still counts as on the board.
        Return x >= MinPoint.X And y >= MinPoint.Y And x <= MaxPoint.X And y <= MaxPoint.Y
    End Function

    ''' <summary>
    ''' The editing methods call this after every change that has to reach the file. bDidSave clears
    ''' the flag again.
    ''' </summary>
    Public Sub bHaveToSave()
        m_bHaveToSave = True
    End Sub

    Public Sub bDidSave()
        m_bHaveToSave = False
    End Sub

    Public Function bDoIHaveToSave() As Boolean
        Return m_bHaveToSave
    End Function
#End Region

#Region "Pfade"
    ''' <summary>
    ''' Each connected patch of one terrain becomes one path of that terrain, filled from the
    ''' polygons of its hexes.
    ''' </summary>
    Public Sub make_TerrainPath()
        ' Each terrain of tTerrain starts with an empty list, so patches from the last build
        ' vanish.
        For Each t As clsTerrain In tTerrain
            t.PathList = New List(Of clsTerrainPath)
        Next
        For Each h As clsHex In tHex
            ' After this pass, a hex with nSize 0 is taken below as the first hex of a patch that
            ' has no number yet.
            h.innerPolyTerrain()
        Next
        Dim Poly As Integer = 0
        For Each h As clsHex In tHex
            ' Patches are numbered 1, 2, 3 in the order of tHex. verteilePolyTerrain spreads the
            ' number through the patch, and the inner loop then collects every hex that carries
            ' it. Each patch costs one scan of all hexes.
            If h.nSize = 0 Then
                Poly += 1
                h.verteilePolyTerrain(Poly, h.Terrain, 0)
                Dim p As New clsTerrainPath
                For Each h2 As clsHex In tHex
                    If h2.nSize = Poly Then p.m_Path.AddPolygon(h2.EckenArray)
                Next
                ' A terrain outside tTerrain was not reset above and may still have no list.
                If h.Terrain.PathList Is Nothing Then h.Terrain.PathList = New List(Of clsTerrainPath)
                h.Terrain.PathList.Add(p)
            End If
        Next
    End Sub

    Public Sub make_HexsidePath()
        For Each t As clsHexsideTerrain In tHexSides
            make_OneHexsidePath(t)
        Next
    End Sub

    Public Sub make_OneHexsidePath(ByRef t As clsHexsideTerrain)
        ' Each side line is stored only in its owner hex's SW, S or SO field (see EigentümerHex).
        ' Scanning these three fields therefore adds every line once.
        t.resetPath()
        For Each h As clsHex In tHex
            If h.SW_HexSide Is t Then t.addHexSite(h.HexsideLines(eLineType.links))
            If h.S_HexSide Is t Then t.addHexSite(h.HexsideLines(eLineType.mitte))
            If h.SO_HexSide Is t Then t.addHexSite(h.HexsideLines(eLineType.rechts))
        Next
    End Sub

    Public Sub make_StreetPath()
        For Each s As clsStreet In tStreets
            make_oneStreetPath(s)
        Next
    End Sub

    Public Sub make_Street2Path()
        For Each s As clsStreet In tStreets2
            make_oneStreet2Path(s)
        Next
    End Sub

    ''' <summary>
    ''' Only for a road of tStreets; a secondary road keeps its path.
    ''' </summary>
    Public Sub make_oneStreetPath(ByRef s As clsStreet)
        ' nullStreet and secondary roads stop here, so StreetAnlegen may pass the old road
        ' unchecked.
        If Not tStreets.Contains(s) Then Exit Sub
        s.resetPath()
        For Each h As clsHex In tHex
            If h.SW_Street Is s Then s.addStrasse(h.StreetLines(eLineType.links))
            If h.S_Street Is s Then s.addStrasse(h.StreetLines(eLineType.mitte))
            If h.SO_Street Is s Then s.addStrasse(h.StreetLines(eLineType.rechts))
            ' Crossing points are collected in the same pass as the lines. widdenPath runs once,
            ' after all lines and crossings are in.
            If h.brauchtKreutzung(s, nullStreet) Then s.addKreutzung(h)
        Next
        s.widdenPath()
    End Sub

    Public Sub make_oneStreet2Path(ByRef s As clsStreet)
        If Not tStreets2.Contains(s) Then Exit Sub
        s.resetPath()
        For Each h As clsHex In tHex
            If h.SW_Street2 Is s Then s.addStrasse(h.Street2Lines(eLineType.links))
            If h.S_Street2 Is s Then s.addStrasse(h.Street2Lines(eLineType.mitte))
            If h.SO_Street2 Is s Then s.addStrasse(h.Street2Lines(eLineType.rechts))
            If h.braucht2Kreutzung(s, nullStreet) Then s.add2Kreutzung(h)
        Next
        s.widdenPath()
    End Sub
#End Region

#Region "Zeichnen"
    ''' <summary>
    ''' Background lowest, then terrain, the line and picture layers, grid, centre dots, numbers,
    ''' top layers and top texts, and the border over all.
    ''' </summary>
    Public Sub Draw(ByRef gr As Graphics)
        ' Each layer paints over the ones before it, so primary roads lie above secondary ones and
        ' hexsides lie below both.
        LayerBackgroundPictureOverlays.Draw(gr)
        For Each t As clsTerrain In tTerrain
            t.Draw(gr)
        Next
        LayerPictureUnderlays.Draw(gr)
        LayerHexSides.Draw(gr)
        LayerStreets2.Draw(gr)
        LayerStreets.Draw(gr)
        LayerPictureOverlays.Draw(gr)
        LayertTextOverlays.Draw(gr)
        HexGridLayer.Draw(gr)
        HexCenterdotLayer.Draw(gr)
        HexNumberLayer.Draw(gr)
        LayerPictureTopLayers.Draw(gr)
        LayertTopTextOverlays.Draw(gr)
        RandLayer.Draw(gr)
    End Sub

    Public Sub DrawHexGrid(ByRef gr As Graphics, ByVal pen As Pen)
        ' Hexes whose rectangle misses the clip region are skipped, so a partial repaint draws
        ' only the hexes it touches.
        Dim clip As RectangleF = gr.ClipBounds
        For Each h As clsHex In tHex
            If clip.IntersectsWith(h.RectangleF) Then gr.DrawPolygon(pen, h.EckenArray)
        Next
    End Sub

    ''' <summary>
    ''' The name stands centred, opt_HexNumberAbstand below the top edge of the hex.
    ''' </summary>
    Public Sub DrawHexNumbers(ByRef gr As Graphics, ByVal font As Font, ByVal brush As Brush)
        Dim clip As RectangleF = gr.ClipBounds
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        For Each h As clsHex In tHex
            If clip.IntersectsWith(h.RectangleF) Then
                ' The alignment centres horizontally only, so the top of the text stands at the
                ' given y.
                gr.DrawString(h.sName, font, brush, h.Mitte.X, h.RectangleF.Top + Options.opt_HexNumberAbstand, sf)
            End If
        Next
    End Sub

    Public Sub DrawHexCenterDots(ByRef gr As Graphics, ByVal brush As Brush, ByVal width As Single)
        Dim clip As RectangleF = gr.ClipBounds
        For Each h As clsHex In tHex
            If clip.IntersectsWith(h.RectangleF) Then
                gr.FillEllipse(brush, h.Mitte.X - width / 2, h.Mitte.Y - width / 2, width, width)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Names every hex in the numbering style of the options: "0102", "01.02", "01 02" or "A2",
    ''' column first, counted from the start column and row.
    ''' </summary>
    Public Sub Make_HexNames()
        ' The digit count is the length of the largest number, but never below 2.
        Dim nStellen As Integer = Math.Max(2, tStr(Math.Max(fnr_Kartenbreite, fnr_Kartenhöhe) + 1 + _
            Math.Max(Options.opt_HexNumberStartCol, Options.opt_HexNumberStartRow)).Length)
        For Each h As clsHex In tHex
            ' Numbers are 1-based plus the start offset: column 0 with start column 0 is numbered
            ' 1.
            Dim nSpalte As Integer = h.fnr_Spalte + 1 + Options.opt_HexNumberStartCol
            Dim nZeile As Integer = h.fnr_Zeile + 1 + Options.opt_HexNumberStartRow
            ' The zero mask pads to nStellen digits: with 2 digits, 5 becomes "05"; with 3 digits,
            ' "005".
            Dim sSpalte As String = Format(nSpalte, New String("0"c, nStellen))
            Dim sZeile As String = Format(nZeile, New String("0"c, nStellen))
            Select Case Options.opt_HexNumberStyle
                Case eHexNumberStyle.NummernMitPunkt
                    h.sName = sSpalte & "." & sZeile
                Case eHexNumberStyle.NummernMitBlank
                    h.sName = sSpalte & " " & sZeile
                Case eHexNumberStyle.BuchstabenUndNummern
                    ' In the letter style only the column becomes letters and the row stays
                    ' unpadded: column 3, row 7 gives "C7".
                    h.sName = sBuchstaben(nSpalte) & tStr(nZeile)
                Case Else
                    h.sName = sSpalte & sZeile
            End Select
        Next
    End Sub

    ''' <summary>
    ''' 1 gives A, 26 gives Z, 27 gives AA; 0 or less gives "".
    ''' </summary>
    Private Function sBuchstaben(ByVal n As Integer) As String
        Dim s As String = ""
        While n > 0
            n -= 1
            ' Trace for 28: n becomes 27, 27 Mod 26 = 1 gives "B", and n \ 26 = 1; then n becomes
            ' 0 and gives "A", so the result is "AB".
            s = Chr(Asc("A") + n Mod 26) & s
            n \= 26
        End While
        Return s
    End Function

    ''' <summary>
    ''' Level 0 to 4 picks the brushes and pens of every item; 0 is opaque.
    ''' </summary>
    Public Sub makeTransparent(ByVal nLevel As Integer)
        nTransparentLevel = nLevel
        ' The TransLevels value is scaled by 2.55 and rounded, so a value of 50 gives 128.
        nTransparentValue = CInt(2.55 * TransLevels(nLevel) + 0.5)
        bTransparentOFF = (nLevel = 0)
        ' Only the views that exist are redrawn so that the new value shows.
        If vEineMap IsNot Nothing Then vEineMap.vRefresh()
        If vEineMiniMap IsNot Nothing Then vEineMiniMap.update_Karte()
    End Sub
#End Region

End Class
