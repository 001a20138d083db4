''' <summary>
''' Edit > Clear Map, Size and Shift Map and File > New from a library, through the menus and
''' their dialogs. The content is set through the hex fields and setters (both hexes of a side).
''' </summary>
Public Class MapCommandTests

    ''' <summary>
    ''' The FRMneu answer is queued before the click, because the click opens the dialog and returns
    ''' only once the answer's CMDNewMap click has closed it. Size uses the same dialog, so this
    ''' helper serves both menus. The library box is set only while it is visible.
    ''' </summary>
    Private Shared Sub MapDialog(ByVal item As ToolStripMenuItem, ByVal nSpalten As Integer, ByVal nZeilen As Integer, ByVal mm As Integer, Optional ByVal sLibrary As String = "None")
        Antworte(Of FRMneu)(Sub(f)
                                f.NUD_Spalten.Value = nSpalten
                                f.NUD_Zeilen.Value = nZeilen
                                f.NUDHexInMillimeter.Value = mm
                                If f.ComboBiblio.Visible Then f.ComboBiblio.SelectedItem = sLibrary
                                f.CMDNewMap.PerformClick()
                            End Sub)
        item.PerformClick()
    End Sub

    ''' <summary>
    ''' Wood at (2,3) with a river on its S side and a road on its SO side, a picture near the top
    ''' and a text.
    ''' </summary>
    Private Shared Function Inhalt(ByVal P As clsProjekt) As clsTerrain
        ' Terrain, hexside and street are each added to their project list, so the hex refers to
        ' entries the map commands can keep or drop.
        Dim wald As New clsTerrain : wald.sName = "Wood" : P.tTerrain.Add(wald)
        Dim fluss As New clsHexsideTerrain : P.tHexSides.Add(fluss)
        Dim weg As New clsStreet : P.tStreets.Add(weg)
        Dim h As clsHex = P(2, 3)
        h.fid_Terrain = wald
        ' The river is stored twice: as S side of (2,3) and as N side of its south neighbour; the
        ' road likewise as SO of (2,3) and as NW of its south-east neighbour.
        h.S_HexSide = fluss : h.m_Sp.N_HexSide = fluss
        h.SO_Street = weg : h.m_SOp.NW_Street = weg
        ' A new Bitmap takes its resolution from the system; fixing it at 96 dpi keeps the
        ' picture's measured size the same on every machine.
        Dim bmp As New Bitmap(8, 8) : bmp.SetResolution(96, 96)
        Dim bild As New clsPicture(bmp, ePictureOverlayArt.Overlay) : P.tOverlays.Add(bild)
        ' Left 100 is the value the Size test expects to scale to 150; Top 20 lies near the top
        ' edge, where the shift test expects the picture to leave the board.
        Dim po As New clsPictureOverlay(bild) : po.Left = 100 : po.Top = 20
        P.LayerPictureOverlays.AddItem(po)
        Dim txt As New clsText : P.tText.Add(txt)
        Dim tov As New clsTextOverlay(txt) : tov.PositionX = 150 : tov.PositionY = 200
        P.LayertTextOverlays.AddItem(tov)
        Return wald
    End Function

    ''' <summary>
    ''' The result is typed Object, so late-bound members such as Left or PositionY can be read
    ''' without naming the entry's class.
    ''' </summary>
    Private Shared Function Erstes(ByVal l As vListe) As Object
        Return l.Cast(Of Object).First()
    End Function

    ''' <summary>
    ''' Positions are Single values reached by different computations, so they are compared to two
    ''' decimal places.
    ''' </summary>
    Private Shared Sub Nah(ByVal a As PointF, ByVal b As PointF)
        Assert.Equal(a.X, b.X, 2)
        Assert.Equal(a.Y, b.Y, 2)
    End Sub

    ''' <summary>
    ''' Ground means the default terrain with no sides and no roads: for each hex, CountHexSites
    ''' plus CountHexRoads must come to zero.
    ''' </summary>
    Private Shared Sub AlleGrund(ByVal P As clsProjekt)
        For Each h As clsHex In P.tHex
            Assert.Same(P.tTerrain.DefaultItem, h.fid_Terrain)
            Assert.Equal(0, h.CountHexSites() + h.CountHexRoads())
        Next
    End Sub

    <Fact>
    Public Sub ClearMapEmptiesTheMapAndKeepsTheLists()
        Using start As New MainFormStart
            MapDialog(start.Form.NewToolStripMenuItem, 10, 8, 20)
            Dim wald As clsTerrain = Inhalt([Global].Projekt)
            start.Form.ClearMapToolStripMenuItem.PerformClick()
            Dim P As clsProjekt = [Global].Projekt
            AlleGrund(P)
            Assert.Equal(0, P.LayerPictureOverlays.tDrawItems.Count + P.LayertTextOverlays.tDrawItems.Count)
            Assert.Contains(wald, P.tTerrain.Cast(Of clsTerrain))
            ' The map has 10 columns, so 9 is the last column index; Clear Map leaves the size
            ' unchanged.
            Assert.Equal(9, P.fnr_Kartenbreite)
        End Using
    End Sub

    <Fact>
    Public Sub SizeKeepsTheContentScaledAndGivesNewHexesGround()
        Using start As New MainFormStart
            MapDialog(start.Form.NewToolStripMenuItem, 10, 8, 20)
            Dim P As clsProjekt = [Global].Projekt
            Dim wald As clsTerrain = Inhalt(P)
            ' The hex size goes from 20 mm to 30 mm, so positions should grow by the factor 1.5:
            ' Left 100 becomes 150.
            Dim fFaktor As Single = 30 / 20
            MapDialog(start.Form.SizeToolStripMenuItem, 14, 10, 30)
            Dim h As clsHex = P(2, 3)
            Assert.Same(wald, h.fid_Terrain)
            ' After resizing, the south neighbour of (2,3) still carries the river as its N side.
            Assert.Same(Erstes(P.tHexSides), h.m_Sp.N_HexSide)
            ' The kept lines sit on the corners and centres of the larger hexes.
            Nah(h.EckenArray(4), h.HexsideLines(eLineType.mitte).Curve(0))
            Nah(h.m_SOp.Mitte, h.StreetLines(eLineType.rechts).Curve(3))
            ' The line is hit where it now lies.
            Nah(h.HexsideLines(eLineType.mitte).Curve(3), h.HexsideLines(eLineType.mitte).Path.GetLastPoint())
            ' (13,9) is the new far corner, outside the old 10 x 8 map, and must hold the default
            ' terrain.
            Assert.Same(P.tTerrain.DefaultItem, P(13, 9).fid_Terrain)
            Assert.Equal(100 * fFaktor, Erstes(P.LayerPictureOverlays.tDrawItems).Left, 3)
            Assert.Equal(13, P.fnr_Kartenbreite)
            ' The radius reaches as far as the larger map allows: (10,0) is ten steps from (0,0).
            start.Form.VListViewTerrain.CMDNew.PerformClick()
            [Global].nTerrainRange = 10
            ' Column 10 exists only in the resized map, so terrain reaching it shows that the
            ' range is not limited to the old width.
            start.Klick(P(0, 0).Mitte)
            Assert.Same(P.tTerrain.ActivItem, P(10, 0).fid_Terrain)
        End Using
    End Sub

    <Fact>
    Public Sub SizeDropsTheSideThatNowLeavesTheMap()
        Using start As New MainFormStart
            MapDialog(start.Form.NewToolStripMenuItem, 10, 8, 20)
            Dim P As clsProjekt = [Global].Projekt
            Inhalt(P)
            ' At 3 x 4 the hex (2,3) is the last one in both directions (columns 0..2, rows 0..3),
            ' so its south and south-east neighbours lie off the map.
            MapDialog(start.Form.SizeToolStripMenuItem, 3, 4, 20)
            ' The neighbour off the map, the side and the road are replaced by the shared null
            ' entries, and the road's line is removed.
            Assert.Same(P.nullHex, P(2, 3).m_Sp)
            Assert.Same(P.nullHexside, P(2, 3).S_HexSide)
            Assert.Same(P.nullStreet, P(2, 3).SO_Street)
            Assert.Null(P(2, 3).StreetLines(eLineType.rechts))
        End Using
    End Sub

    <Fact>
    Public Sub ShiftMovesTheContentDropsWhatLeavesAndBringsGroundIn()
        Using start As New MainFormStart
            MapDialog(start.Form.NewToolStripMenuItem, 10, 8, 20)
            Dim P As clsProjekt = [Global].Projekt
            Dim wald As clsTerrain = Inhalt(P)
            P(9, 5).fid_Terrain = wald
            Dim y As Single = Erstes(P.LayertTextOverlays.tDrawItems).PositionY
            P.bDidSave()
            ' The dialog is answered with CMD_NO and then OK; the assertions below expect the
            ' content to move one hex north-east.
            Antworte(Of FRMShift)(Sub(f)
                                      f.CMD_NO.PerformClick()
                                      f.OK_Button.PerformClick()
                                  End Sub)
            start.Form.ShiftMapToolStripMenuItem.PerformClick()
            ' North-east of the even column 2 is one row up, the odd column 3 stays in its row.
            Assert.Same(wald, P(3, 2).fid_Terrain)
            ' The river that lay on the S side of (2,3) now lies on the N side of (3,3), below the
            ' moved wood, and the road sits on (3,2)'s SO side.
            Assert.Same(Erstes(P.tHexSides), P(3, 3).N_HexSide)
            Assert.Same(Erstes(P.tStreets), P(3, 2).SO_Street)
            Assert.Same(P.tTerrain.DefaultItem, P(2, 3).fid_Terrain)
            ' Column 0 must hold ground brought in from the west, and column 9 must lose the wood
            ' placed at (9,5).
            For z As Integer = 0 To 7
                Assert.Same(P.tTerrain.DefaultItem, P(0, z).fid_Terrain)
                Assert.Same(P.tTerrain.DefaultItem, P(9, z).fid_Terrain)
            Next
            ' The text moves half a hex up, the picture near the top leaves the board.
            Assert.Equal(y - P(0, 0).Mitte.Y, Erstes(P.LayertTextOverlays.tDrawItems).PositionY, 3)
            Assert.Equal(0, P.LayerPictureOverlays.tDrawItems.Count)
            Assert.True(P.bDoIHaveToSave())
        End Using
    End Sub

    <Fact>
    Public Sub NewFromALibraryGivesAnEmptyMapWithItsLists()
        Dim sDatei As String = ""
        Try
            Using start As New MainFormStart
                IO.Directory.CreateDirectory(sPfad & "/Libraries")
                sDatei = sPfad & "/Libraries/Forest Library.hm"
                MapDialog(start.Form.NewToolStripMenuItem, 10, 8, 20)
                Inhalt([Global].Projekt)
                [Global].Projekt.sFilename = sDatei
                SaveProjekt()
                ' The hexes come out at 6 x 6, so the last indices are 5, while the lists are
                ' taken from the library map.
                MapDialog(start.Form.NewToolStripMenuItem, 6, 6, 20, "Forest Library.hm")
                Dim P As clsProjekt = [Global].Projekt
                Assert.Equal(5, P.fnr_Kartenbreite)
                Assert.Equal(5, P.fnr_Kartenhöhe)
                AlleGrund(P)
                Assert.Equal(0, P.LayerPictureOverlays.tDrawItems.Count)
                ' Inhalt added "Wood" last, so it is the last terrain; the single street also
                ' comes from the library.
                Assert.Equal("Wood", P.tTerrain.Cast(Of vItem).Last().sName)
                Assert.Equal(1, P.tStreets.Count)
                ' The new map gets no file name, so it is not tied to the library file.
                Assert.Equal("", P.sFilename)
            End Using
        Finally
            ' The Finally removes the saved library map even when an assertion fails.
            If sDatei <> "" Then IO.File.Delete(sDatei)
        End Try
    End Sub

End Class
