Imports System.Reflection

''' <summary>
''' The list controls of a new map, opened as File > New does it without its dialog, driven through
''' their buttons and a mouse click on an entry.
''' </summary>
Public Class ListViewTests

    ''' <summary>
    ''' A left click on the list surface in the middle of the entry's row.
    ''' </summary>
    Private Shared Sub ClickEntry(ByVal blatt As vBlatt, ByVal v As vItem)
        ' Control.OnMouseDown is protected, so it is reached by reflection; invoking it on PicBox
        ' raises the same MouseDown that vListViewSelect and vListView handle for a real press.
        ' The point lies 30 right of the entry's left edge and at half its height, e.g. Top 40 and
        ' Height 20 give y = CInt(40 + 10) = 50.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(blatt.PicBox, New Object() {New MouseEventArgs(MouseButtons.Left, 1, CInt(v.Left + 30), CInt(v.Top + v.Height / 2), 0)})
    End Sub

    <Fact>
    Public Sub HexsideListNewUpAndClickShowsWidthWithoutWritingIt()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            ' The hexside list sits on TabPage2, which is brought to the front before its buttons
            ' are pressed.
            start.Form.ToolTab.SelectedTab = start.Form.TabPage2
            Dim lv As vListView = start.Form.VListViewHexside

            ' On the new map the first New adds an entry named "Wall" and makes it the active one.
            lv.CMDNew.PerformClick()
            Dim wall As vItem = Projekt.tHexSides.ActivItem
            Assert.Equal("Wall", wall.sName)
            ' A second New adds a separate entry and makes it active.
            lv.CMDNew.PerformClick()
            Dim copy As vItem = Projekt.tHexSides.ActivItem
            Assert.NotSame(wall, copy)
            start.Form.VBreite_Hexseite.Breite = 8
            ' Up moves the active copy above the wall, to index 0.
            lv.CMDUp.PerformClick()
            Assert.Same(copy, Projekt.tHexSides(0))

            Projekt.bDidSave()
            ' Activating the wall loads its width of 5.7 into the width control without writing
            ' that value to the copy.
            ClickEntry(lv.VBlatt1, wall)
            Assert.Same(wall, Projekt.tHexSides.ActivItem)
            Assert.Equal(5.7F, start.Form.VBreite_Hexseite.Breite)
            Assert.Equal(8.0F, CType(copy, clsHexsideTerrain).vBreite)
            Assert.False(Projekt.bDoIHaveToSave())

            ' The map passes Nothing or the shared "none" hexside: the selection stays.
            lv.hitItem(Nothing)
            ' nullHexside is the project's shared "none" entry, not one of the list's own entries.
            lv.hitItem(Projekt.nullHexside)
            Assert.Same(wall, Projekt.tHexSides.ActivItem)
        End Using
    End Sub

    <Fact>
    Public Sub TerrainDeleteOnlyWhenTheHandlerAgrees()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            Dim lv As vListView = start.Form.VListViewTerrain
            ' The handler keeps the last terrain.
            lv.CMDDelete.PerformClick()
            Assert.Equal(1, Projekt.tTerrain.Count)
            ' With a second terrain present, Delete does remove one, leaving a single terrain.
            lv.CMDNew.PerformClick()
            lv.CMDDelete.PerformClick()
            Assert.Equal(1, Projekt.tTerrain.Count)
            ' The remaining terrain, at index 0, becomes the active item.
            Assert.Same(Projekt.tTerrain(0), Projekt.tTerrain.ActivItem)
        End Using
    End Sub

    <Fact>
    Public Sub TerrainChoiceClickChangesThePreviewTerrain()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            start.Form.VListViewTerrain.CMDNew.PerformClick()
            Dim forest As vItem = Projekt.tTerrain.ActivItem
            ' A selected hex and a terrain list holding every project terrain form the input the
            ' terrain choice form is initialised with.
            tSelectedHex.Add(Projekt.m_HexFeld(2, 2))
            tEditWithTerrainList.Clear()
            For Each t As vItem In Projekt.tTerrain
                tEditWithTerrainList.Add(t)
            Next
            ' The form is shown before the click, so its list has been measured at its real client
            ' size.
            Using frm As New FRMTerrainSelect
                frm.init(tEditWithTerrainList)
                frm.Show()
                Dim changed As Boolean = False
                ' The handler is attached after init and Show, so only the click below can set the
                ' flag.
                AddHandler frm.VListViewSelect1.vActivChanged, Sub(ByRef ev As vItem) changed = True
                ClickEntry(frm.VListViewSelect1.VBlatt1, forest)
                ' The click reaches vListViewSelect's MouseDown handler, which calls hitItem on
                ' the list and then raises vActivChanged.
                Assert.Same(forest, tEditWithTerrainList.ActivItem)
                Assert.True(changed)
            End Using
            ' Both lists are shared module state, so they are emptied before later tests run.
            tSelectedHex.Clear()
            tEditWithTerrainList.Clear()
        End Using
    End Sub

End Class
