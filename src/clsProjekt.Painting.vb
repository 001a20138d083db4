Partial Public Class clsProjekt

#Region "Terrain"
    ''' <summary>
    ''' Left gives the hex and every hex within nTerrainRange steps (rGeländeEditierRing) the
    ''' active terrain; right gives them the first terrain, the ground.
    ''' </summary>
    Public Sub TerrainAnlegen(ByRef hex As clsHex, ByVal bRight As Boolean)
        Dim ter As vItem
        If bRight Then ter = tTerrain.DefaultItem Else ter = tTerrain.ActivItem
        If ter Is Nothing Then Exit Sub

        rGeländeEditierRing.Range = nTerrainRange
        rGeländeEditierRing.Anchor(hex)
        rGeländeEditierRing.makeHexList()
        For Each h As clsHex In rGeländeEditierRing.HexList
            h.fid_Terrain = ter
        Next

        make_TerrainPath()
        bHaveToSave()
    End Sub
#End Region

#Region "Hexseiten und Straßen"
    ''' <summary>
    ''' The hex that owns the line of a side, its own side and the slot of the line: SW, S and SO
    ''' belong to hex itself, N, NO and NW are the S, SW and SO sides of Np, NOp and NWp.
    ''' </summary>
    Private Function EigentümerHex(ByRef hex As clsHex, ByVal Seite As HEX_Side, ByRef EigeneSeite As HEX_Side, ByRef lt As eLineType) As clsHex
        Select Case Seite
            Case HEX_Side.Side_SW : EigeneSeite = HEX_Side.Side_SW : lt = eLineType.links : Return hex
            Case HEX_Side.Side_S : EigeneSeite = HEX_Side.Side_S : lt = eLineType.mitte : Return hex
            Case HEX_Side.Side_SO : EigeneSeite = HEX_Side.Side_SO : lt = eLineType.rechts : Return hex
            Case HEX_Side.Side_NO : EigeneSeite = HEX_Side.Side_SW : lt = eLineType.links : Return hex.m_NOp
            Case HEX_Side.Side_N : EigeneSeite = HEX_Side.Side_S : lt = eLineType.mitte : Return hex.m_Np
            Case HEX_Side.Side_NW : EigeneSeite = HEX_Side.Side_SO : lt = eLineType.rechts : Return hex.m_NWp
        End Select
        Return nullHex
    End Function

    ''' <summary>
    ''' Left puts the active hexside on the side, right puts nullHexside back. Both hexes of the
    ''' side get it: the owner through its setter, which rebuilds the line from the corners of
    ''' joined lines of the same hexside, the hex across through its N, NO or NW field. Returns
    ''' False when no side was hit (keineSeite).
    ''' </summary>
    Public Function HexseiteAnlegen(ByRef hex As clsHex, ByVal Seite As HEX_Side, ByVal bRight As Boolean) As Boolean
        If Seite = HEX_Side.keineSeite Then Return False
        Dim ter As clsHexsideTerrain
        If bRight Then ter = nullHexside Else ter = CType(tHexSides.ActivItem, clsHexsideTerrain)
        If ter Is Nothing Then Return True

        Dim lt As eLineType, EigeneSeite As HEX_Side
        Dim h As clsHex = EigentümerHex(hex, Seite, EigeneSeite, lt)
        Dim alt As clsHexsideTerrain = h.Hexseite(EigeneSeite)
        If alt Is ter Then Return True

        ' Both fields are set before the walk, which reads them to keep joined corners in place.
        Select Case lt
            Case eLineType.links : h.m_SWp.NO_HexSide = ter : h.SW_HexSide = ter
            Case eLineType.mitte : h.m_Sp.N_HexSide = ter : h.S_HexSide = ter
            Case eLineType.rechts : h.m_SOp.NW_HexSide = ter : h.SO_HexSide = ter
        End Select
        If Not bRight And (bRandomHexsideFactor Or bShiftHexside) Then h.RandomWalkHexsides(lt, ter, False)

        If Not ter Is nullHexside Then make_OneHexsidePath(ter)
        If Not alt Is nullHexside Then make_OneHexsidePath(alt)
        bHaveToSave()
        Return True
    End Function

    ''' <summary>
    ''' Left puts the active road of the primary or secondary list (ProgrammStreetModus) on the
    ''' side, right puts nullStreet back; both hexes of the side get it, as with hexsides. The
    ''' owner's setter runs the line from crossing point to crossing point, so it meets the
    ''' road's lines already in both hexes. Returns False when no side was hit (keineSeite).
    ''' </summary>
    Public Function StreetAnlegen(ByRef hex As clsHex, ByVal Seite As HEX_Side, ByVal bRight As Boolean) As Boolean
        If Seite = HEX_Side.keineSeite Then Return False
        Dim bPrimary As Boolean = (ProgrammStreetModus = ProgStreetModus.Primary)
        Dim stra As clsStreet
        If bRight Then
            stra = nullStreet
        ElseIf bPrimary Then
            stra = CType(tStreets.ActivItem, clsStreet)
        Else
            stra = CType(tStreets2.ActivItem, clsStreet)
        End If
        If stra Is Nothing Then Return True

        Dim lt As eLineType, EigeneSeite As HEX_Side
        Dim h As clsHex = EigentümerHex(hex, Seite, EigeneSeite, lt)
        Dim alt As clsStreet
        If bPrimary Then alt = h.Street(EigeneSeite) Else alt = h.Street2(EigeneSeite)
        If alt Is stra Then Return True

        ' Both fields are set before the walk, which asks brauchtKreutzung at both ends.
        If bPrimary Then
            Select Case lt
                Case eLineType.links : h.m_SWp.NO_Street = stra : h.SW_Street = stra
                Case eLineType.mitte : h.m_Sp.N_Street = stra : h.S_Street = stra
                Case eLineType.rechts : h.m_SOp.NW_Street = stra : h.SO_Street = stra
            End Select
        Else
            Select Case lt
                Case eLineType.links : h.m_SWp.NO_Street2 = stra : h.SW_Street2 = stra
                Case eLineType.mitte : h.m_Sp.N_Street2 = stra : h.S_Street2 = stra
                Case eLineType.rechts : h.m_SOp.NW_Street2 = stra : h.SO_Street2 = stra
            End Select
        End If
        If Not bRight And bRandomStreetFactor Then
            ' MovePoint subtracts ShiftPoint, the grab offset of the last handle picked on the map.
            ShiftPoint = PointF.Empty
            If bPrimary Then h.RandomWalkStreets(lt, stra, False) Else h.RandomWalkStreets2(lt, stra, False)
        End If

        If bPrimary Then
            make_oneStreetPath(stra)
            make_oneStreetPath(alt)
        Else
            make_oneStreet2Path(stra)
            make_oneStreet2Path(alt)
        End If
        bHaveToSave()
        Return True
    End Function
#End Region

End Class
