''' <summary>
''' Painting terrain, hexsides and roads: clicks on the map's Bild1 as vMap gets them, on a map made
''' as File > New makes it, and the rules of clsProjekt's editing members.
''' </summary>
Public Class PaintTests

    ''' <summary>
    ''' A point in the triangle of the side between corners a and b, three quarters out from the middle.
    ''' </summary>
    Private Shared Function Seite(ByVal h As clsHex, ByVal a As Integer, ByVal b As Integer) As PointF
        ' The midpoint of the two corners is pulled toward the hex centre. With Mitte at (0,0) and
        ' that midpoint at (20,0), the click lands at (15,0). This keeps it inside this hex, near
        ' the chosen side.
        Dim m As PointF = MittelPunkt(h.EckenArray(a), h.EckenArray(b))
        Return New PointF(h.Mitte.X + (m.X - h.Mitte.X) * 0.75F, h.Mitte.Y + (m.Y - h.Mitte.Y) * 0.75F)
    End Function

    ''' <summary>
    ''' Counts the hexes in the whole project whose terrain is this very object, compared by
    ''' reference rather than by value.
    ''' </summary>
    Private Shared Function Anzahl(ByVal v As vItem) As Integer
        Dim n As Integer
        For Each h As clsHex In [Global].Projekt.tHex
            If h.fid_Terrain Is v Then n += 1
        Next
        Return n
    End Function

    <Fact>
    Public Sub TerrainClickPaintsTheHexOrTheRadiusAndRightClickGivesTheGroundBack()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            Dim P As clsProjekt = [Global].Projekt
            ' The New button of the terrain list makes a new terrain and leaves it as the active
            ' item, which the clicks below paint with.
            start.Form.VListViewTerrain.CMDNew.PerformClick()
            Dim wald As clsTerrain = CType(P.tTerrain.ActivItem, clsTerrain)
            ' Marks the project as saved, so the later bDoIHaveToSave check shows that the click
            ' itself made the project dirty.
            P.bDidSave()

            [Global].nTerrainRange = 0
            ' With range 0 only the clicked hex is painted.
            start.Klick(P(1, 1).Mitte, MouseButtons.Left)
            Assert.Equal(1, Anzahl(wald))
            Assert.True(P.bDoIHaveToSave())

            [Global].nTerrainRange = 2
            start.Klick(P(5, 5).Mitte, MouseButtons.Left)
            ' Range 2 around (5,5) covers 1 + 6 + 12 = 19 hexes, added to the single hex from the
            ' first click.
            Assert.Equal(1 + 19, Anzahl(wald))
            Assert.Equal(2, wald.PathList.Count)

            ' The range is still 2, so the right click gives all 19 hexes back the first terrain
            ' in the list. Only the hex at (1,1) keeps the new terrain.
            start.Klick(P(5, 5).Mitte, MouseButtons.Right)
            Assert.Equal(1, Anzahl(wald))
            Assert.Same(P.tTerrain.index(0), P(5, 5).fid_Terrain)
        End Using
    End Sub

    <Fact>
    Public Sub HexsideClicksDrawAJoinedWallOnBothHexesAndRightClickRemovesIt()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            Dim P As clsProjekt = [Global].Projekt
            ' Both flags are cleared before drawing, as the end-point asserts below compare exact
            ' points.
            [Global].bRandomHexsideFactor = False : [Global].bShiftHexside = False
            start.Form.ToolTab.SelectedIndex = 1
            start.Form.VListViewHexside.CMDNew.PerformClick()
            Dim wall As clsHexsideTerrain = CType(P.tHexSides.ActivItem, clsHexsideTerrain)
            Dim h As clsHex = P(4, 4)

            ' Three sides are clicked: corners 5-4 and 4-3 of this hex, then 5-0 of its SO
            ' neighbour. Each side must show on both hexes that share it.
            start.Klick(Seite(h, 5, 4), MouseButtons.Left)
            start.Klick(Seite(h, 4, 3), MouseButtons.Left)
            start.Klick(Seite(h.m_SOp, 5, 0), MouseButtons.Left)
            Assert.Same(wall, h.S_HexSide) : Assert.Same(wall, h.m_Sp.N_HexSide)
            Assert.Same(wall, h.SO_HexSide) : Assert.Same(wall, h.m_SOp.NW_HexSide)
            ' The three line pieces join end to start, so the wall is drawn as one connected run.
            Assert.Equal(h.HexsideLines(eLineType.links).pLastPoint, h.HexsideLines(eLineType.mitte).pFirstPoint)
            Assert.Equal(h.HexsideLines(eLineType.mitte).pLastPoint, h.HexsideLines(eLineType.rechts).pFirstPoint)

            ' Removing side 4-3 clears it on both hexes. Side 5-4 (SW) stays, so removal is per
            ' side.
            start.Klick(Seite(h, 4, 3), MouseButtons.Right)
            Assert.Same(P.nullHexside, h.S_HexSide) : Assert.Same(P.nullHexside, h.m_Sp.N_HexSide)
            Assert.Same(wall, h.SW_HexSide)
        End Using
    End Sub

    <Fact>
    Public Sub RoadClicksMeetAtTheCrossingAndTheSecondaryRoadHasItsOwnLayer()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            Dim P As clsProjekt = [Global].Projekt
            [Global].bRandomStreetFactor = False
            start.Form.ToolTab.SelectedIndex = 2
            start.Form.TabStreet.SelectedIndex = 0
            start.Form.VListViewStreet.CMDNew.PerformClick()
            Dim road As clsStreet = CType(P.tStreets.ActivItem, clsStreet)
            Dim b As clsHex = P(4, 4)

            ' The road enters at side 0-1 and leaves at 4-3, so the hex needs a crossing. Its line
            ' starts where the north neighbour's line ends.
            start.Klick(Seite(b, 0, 1), MouseButtons.Left)
            start.Klick(Seite(b, 4, 3), MouseButtons.Left)
            Assert.True(b.brauchtKreutzung(road, P.nullStreet))
            Assert.Equal(b.m_Np.StreetLines(eLineType.mitte).pLastPoint, b.StreetLines(eLineType.mitte).pFirstPoint)

            start.Form.TabStreet.SelectedIndex = 1
            start.Form.VListViewStreet2.CMDNew.PerformClick()
            ' With the second street tab chosen, side 3-2 is written to the Street2 layer on both
            ' hexes. The first street layer stays empty there.
            start.Klick(Seite(b, 3, 2), MouseButtons.Left)
            Assert.Same(P.tStreets2.ActivItem, b.SO_Street2) : Assert.Same(P.tStreets2.ActivItem, b.m_SOp.NW_Street2)
            Assert.Same(P.nullStreet, b.SO_Street)

            start.Form.TabStreet.SelectedIndex = 0
            ' Back on the first tab, the right click removes only the first-layer road on side
            ' 4-3. Afterwards no crossing is needed.
            start.Klick(Seite(b, 4, 3), MouseButtons.Right)
            Assert.Same(P.nullStreet, b.S_Street) : Assert.Same(P.nullStreet, b.m_Sp.N_Street)
            Assert.False(b.brauchtKreutzung(road, P.nullStreet))
        End Using
    End Sub

    <Fact>
    Public Sub NoSideHitReturnsFalse()
        [Global].Projekt = New clsProjekt(4, 4, 20, 20, Color.White)
        ' One hexside type is in the list, so a False result comes from keineSeite and not from an
        ' empty list.
        [Global].Projekt.tHexSides.Add(New clsHexsideTerrain().g)
        Assert.False([Global].Projekt.HexseiteAnlegen([Global].Projekt(2, 2), HEX_Side.keineSeite, False))
        Assert.False([Global].Projekt.StreetAnlegen([Global].Projekt(2, 2), HEX_Side.keineSeite, False))
    End Sub

    <Fact>
    Public Sub RadiusAtTheMapCornerPaintsOnlyTheHexesOnTheMap()
        Dim P As New clsProjekt(9, 9, 20, 20, Color.White)
        [Global].Projekt = P
        ' The ring is set up by hand, as no form is made in this test.
        [Global].rGeländeEditierRing = New clsRing()
        [Global].rGeländeEditierRing.initialisieren(9)
        Dim wald As New clsTerrain
        P.tTerrain.Add(wald.g) : P.tTerrain.hitItem(wald.g)
        [Global].nTerrainRange = 2
        ' Radius 2 at the corner would reach 19 hexes. Those off the map are skipped without
        ' error.
        P.TerrainAnlegen(P(0, 0), False)
        ' Column 0 rows 0-2, column 1 rows 0-1, column 2 rows 0-1.
        Assert.Equal(7, Anzahl(wald))
    End Sub

End Class
