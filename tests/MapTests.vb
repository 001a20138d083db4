Imports System.IO

Public Class MapTests

    ''' <summary>
    ''' File > New: the dialog's OK makes a map of the size the dialog shows, drawn into the map.
    ''' </summary>
    <Fact>
    Public Sub NewMapHasTheSizeTheDialogShows()
        Using start As New MainFormStart
            Dim sGröße As String = ""
            Antworte(Of FRMneu)(Sub(f)
                                    f.NUD_Spalten.Value = 12
                                    f.NUD_Zeilen.Value = 9
                                    sGröße = f.LBLMapSizeInMM.Text
                                    f.CMDNewMap.PerformClick()
                                End Sub)
            start.Form.NewToolStripMenuItem.PerformClick()

            Dim p As clsProjekt = [Global].Projekt
            Assert.Equal(108, p.tHex.Count)
            Dim breite As Single = (p.MaxPoint.X + p.fHalbeRandBreite - p.X_RandBreite) * 0.35277777777777775 / 10
            Dim höhe As Single = p.MaxPoint.Y * 0.35277777777777775 / 10
            Assert.Equal("Mapsize: " & Format(breite, "n") & " cm x " & Format(höhe, "n") & " cm", sGröße)
            Assert.Equal(CInt(p.MaxPoint.Y), start.Form.VMap1.Bild1.Height)
            Assert.EndsWith("HexMap1.hm", start.Form.Text)
            ' The 20 mm of the dialog are the hex's height in points.
            Assert.Equal(20 / 0.35277777777777775, dieHexecken.hmaxy, 2)
        End Using
    End Sub

    ''' <summary>
    ''' Neighbours follow the column steps of Functions.CompN..CompNW and each neighbour's centre
    ''' lies one hex height away; off the map stands nullHex.
    ''' </summary>
    <Fact>
    Public Sub NeighboursTouchAndBorderHasNullHex()
        Dim p As New clsProjekt(3, 3, 10, 5, Color.White)
        Dim h As clsHex = p(1, 1)
        For Each n As clsHex In New clsHex() {h.m_Np, h.m_NOp, h.m_SOp, h.m_Sp, h.m_SWp, h.m_NWp}
            Dim dx As Single = n.Mitte.X - h.Mitte.X, dy As Single = n.Mitte.Y - h.Mitte.Y
            Assert.Equal(2 * 10 * Math.Sqrt(3), Math.Sqrt(dx * dx + dy * dy), 3)
        Next
        Assert.Same(p(2, 1), h.m_NOp)
        Assert.Same(p(0, 2), h.m_SWp)
        Assert.Same(p.nullHex, p(0, 0).m_NWp)
        Assert.Same(p.nullHex, p(3, 3).m_Sp)
    End Sub

    ''' <summary>
    ''' Save and Open: the map comes back with its hexes and terrains, unchanged, and the module's
    ''' hex measures fit the loaded map, not the one made last.
    ''' </summary>
    <Fact>
    Public Sub SavedMapOpensAsItWas()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "MapTests.hm")
        Using start As New MainFormStart
            [Global].Projekt = New clsProjekt(4, 3, 20, 10, Color.Green)
            [Global].Projekt.Options.SetDefaultOptions()
            [Global].Projekt.m_HexFeld(2, 1).sName = "Mark"
            [Global].Projekt.sFilename = sFile
            SaveProjekt()
            Dim gespeichert As clsProjekt = [Global].Projekt
            Dim andere As New clsProjekt(1, 1, 5, 5, Color.White)

            Assert.True(LoadProjekt(sFile))
            Assert.NotSame(gespeichert, [Global].Projekt)
            Assert.Equal("Mark", [Global].Projekt(2, 1).sName)
            Assert.Equal(Color.Green.ToArgb, CType([Global].Projekt.tTerrain.index(0), clsTerrain).vColor.ToArgb)
            Assert.Equal(gespeichert.MaxPoint, [Global].Projekt.MaxPoint)
            Assert.Equal(dieHexecken.hmaxy, 2 * 20 * CSng(Math.Sqrt(3)), 3)
            Assert.Same([Global].Projekt(2, 2), sherlock_hex(Nothing, [Global].Projekt(2, 2).Mitte.X, [Global].Projekt(2, 2).Mitte.Y, 1))
        End Using
        File.Delete(sFile)
    End Sub

    ''' <summary>
    ''' A file that holds something other than a map is refused before its objects are made, and
    ''' the loading window closes.
    ''' </summary>
    <Fact>
    Public Sub FileOfAnotherKindIsRefused()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "MapTestsOther.hm")
        Using fs As New FileStream(sFile, FileMode.Create)
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            formatter.Serialize(fs, New Text.StringBuilder("no map"))
        End Using
        Using start As New MainFormStart
            Assert.Throws(Of Runtime.Serialization.SerializationException)(Function() LoadProjekt(sFile))
            Assert.Empty(Application.OpenForms.OfType(Of FRMLoading))
        End Using
        File.Delete(sFile)
    End Sub

    ''' <summary>
    ''' A road with a texture comes back with its texture, not in its colour.
    ''' </summary>
    <Fact>
    Public Sub TexturedRoadOpensTextured()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "MapTestsRoad.hm")
        Dim sBild As String = Path.Combine(Path.GetTempPath(), "MapTestsRoad.png")
        Using bmp As New Bitmap(8, 8)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(sBild, Imaging.ImageFormat.Png)
        End Using
        Using start As New MainFormStart
            [Global].Projekt = New clsProjekt(2, 2, 20, 10, Color.Green)
            [Global].Projekt.Options.SetDefaultOptions()
            Dim road As New clsStreet
            road.vColor = Color.Blue
            road.vBitmapFileName = sBild
            [Global].Projekt.tStreets.Add(road.g)
            [Global].Projekt.sFilename = sFile
            SaveProjekt()
            Assert.True(LoadProjekt(sFile))

            Dim geladen As vItem = [Global].Projekt.tStreets.index(0)
            geladen.Size = New SizeF(100, 20)
            Using bmp As New Bitmap(100, 20)
                geladen.DrawItem(Graphics.FromImage(bmp))
                Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(8, 10).ToArgb)
            End Using
        End Using
        File.Delete(sFile)
        File.Delete(sBild)
    End Sub

End Class
