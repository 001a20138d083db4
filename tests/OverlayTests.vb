''' <summary>
''' Pictures, texts and the hex selection on the map: a new 10 x 10 map made as File > New makes
''' it, the tab chosen on the main form, clicks given to the map picture as a mouse press.
''' </summary>
Public Class OverlayTests

    ''' <summary>
    ''' A 40 x 20 picture, red with a black (see-through) left half, active in the overlay list.
    ''' </summary>
    Private Shared Function AddPicture() As clsPicture
        ' The bitmap is 40 x 20 and red, with its left 20 x 20 square painted black.
        Dim bmp As New Bitmap(40, 20)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Red)
            g.FillRectangle(Brushes.Black, 0, 0, 20, 20)
        End Using
        bmp.MakeTransparent(Color.Black)
        Dim pic As New clsPicture(bmp, ePictureOverlayArt.Overlay)
        [Global].Projekt.tOverlays.Add(pic)
        Return pic
    End Function

    ''' <summary>
    ''' The error log that a picture load writes to: a write that fails leaves it open for the next.
    ''' </summary>
    <Fact>
    Public Sub ErrorLogWritesAgainAfterAFailedWrite()
        Using start As New MainFormStart
            ' Fehler writes its log to Fehler.txt under sPfad.
            Dim sLog As String = IO.Path.Combine(sPfad, "Fehler.txt")
            IO.File.Delete(sLog)
            ' A directory with the log's name makes the first write throw; once the directory is
            ' deleted, the second write can create the file.
            IO.Directory.CreateDirectory(sLog)
            Assert.ThrowsAny(Of Exception)(Sub() Fehler("first"))
            IO.Directory.Delete(sLog)
            Fehler("second")
            Assert.Contains("second", IO.File.ReadAllText(sLog))
        End Using
    End Sub

    <Fact>
    Public Sub LeftClickPlacesActivePictureCentredOnIt()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            ' Index 3 is the picture tab.
            start.Form.ToolTab.SelectedIndex = 3
            AddPicture()
            [Global].Projekt.bDidSave()
            start.Klick(New PointF(200, 150))
            Dim ov As clsPictureOverlay = [Global].Projekt.LayerPictureOverlays.tDrawItems(0)
            ' The 40 x 20 bitmap is placed at 10 x 5 and centred on the click: 200 - 10/2 = 195
            ' and 150 - 5/2 = 147.5.
            Assert.Equal(New RectangleF(195, 147.5, 10, 5), New RectangleF(ov.Left, ov.Top, ov.Width, ov.Height))
            Assert.True([Global].Projekt.bDoIHaveToSave())
        End Using
    End Sub

    ''' <summary>
    ''' Background tab: the picture is placed at its own size and the percent slider scales the
    ''' placement just selected.
    ''' </summary>
    <Fact>
    Public Sub BackgroundIsPlacedAtItsSizeAndScaled()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            start.Form.ToolTab.SelectedTab = start.Form.TabPage6
            [Global].Projekt.tBackgroundPictures.Add(New clsPicture(New Bitmap(60, 30), ePictureOverlayArt.Background))
            start.Klick(New PointF(200, 150))
            Dim ov As clsPictureOverlay = [Global].Projekt.LayerBackgroundPictureOverlays.tDrawItems(0)
            ' The 60 x 30 picture keeps its own size and is centred on the click: 200 - 30 = 170
            ' and 150 - 15 = 135.
            Assert.Equal(New RectangleF(170, 135, 60, 30), New RectangleF(ov.Left, ov.Top, ov.Width, ov.Height))
            ' The slider acts on the placement made last, which is the selected one.
            start.Form.VPercent_Back.Track_Percent.Value = 150
            Assert.Equal(150, ov.vPercent)
        End Using
    End Sub

    <Fact>
    Public Sub RandomRotationTurnsPlacedPicture()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            start.Form.ToolTab.SelectedIndex = 3
            start.Form.CHKRandomRotation.Checked = True
            AddPicture()
            start.Klick(New PointF(200, 150))
            Dim ov As clsPictureOverlay = [Global].Projekt.LayerPictureOverlays.tDrawItems(0)
            Assert.NotEqual(0, ov.vWinkel)
            start.Form.CHKRandomRotation.Checked = False
        End Using
    End Sub

    <Fact>
    Public Sub RightClickRemovesPictureUnderPointer()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            start.Form.ToolTab.SelectedIndex = 3
            AddPicture()
            start.Klick(New PointF(200, 150))
            ' The point (203,150) lies inside the placed 195..205 box and in its right part, the
            ' one drawn from the red half.
            start.Klick(New PointF(203, 150), MouseButtons.Right)
            Assert.Equal(0, [Global].Projekt.LayerPictureOverlays.tDrawItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NoActivePicturePlacesNothing()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            start.Form.ToolTab.SelectedIndex = 3
            ' tOverlays is empty here, so there is no active picture to place.
            start.Klick(New PointF(200, 150))
            Assert.Equal(0, [Global].Projekt.LayerPictureOverlays.tDrawItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub TopTextGoesToTopLayerAndFollowsItsFont()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            ' Tab 4 is the text tab, and TabText index 1 selects top texts, which go to
            ' LayertTopTextOverlays rather than LayertTextOverlays.
            start.Form.ToolTab.SelectedIndex = 4
            start.Form.TabText.SelectedIndex = 1
            Dim txt As New clsText
            txt.sName = "Mirkwood"
            [Global].Projekt.tTopText.Add(txt)
            start.Klick(New PointF(200, 150))
            Assert.Equal(0, [Global].Projekt.LayertTextOverlays.tDrawItems.Count)
            Dim ov As clsTextOverlay = [Global].Projekt.LayertTopTextOverlays.tDrawItems(0)
            ' The width is read after a Draw with the map picture's Graphics, and read again after
            ' the font change, so it reflects the current font.
            Dim gr As Graphics = start.Form.VMap1.Bild1.CreateGraphics()
            ov.Draw(gr)
            Dim fBreite As Single = ov.Width
            txt.vFont = New Font("Arial", 32)
            ov.Draw(gr)
            Assert.InRange(ov.Width, fBreite * 1.8F, fBreite * 2.2F)
            ' The overlay stays centred on the click at x = 200, to whole units.
            Assert.Equal(200, ov.Left + ov.Width / 2, 0)
        End Using
    End Sub

    ''' <summary>
    ''' "Select Hex" on the picture tab, its hint already told not to come again.
    ''' </summary>
    Private Shared Sub SelectHexMode(ByVal start As MainFormStart)
        start.Form.ToolTab.SelectedIndex = 3
        Help.getHint(1).nNotAgain = 1
        start.Form.CHKSelectHex.Checked = True
    End Sub

    <Fact>
    Public Sub SelectHexLeftAddsRightTakesOut()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            SelectHexMode(start)
            Dim hex As clsHex = [Global].Projekt(2, 3)
            ' A second left click on the same hex does not add it again or remove it; the list
            ' still holds one entry.
            start.Klick(hex.Mitte)
            start.Klick(hex.Mitte)
            Assert.Equal(New clsHex() {hex}, [Global].tSelectedHex.ToArray())
            start.Klick(hex.Mitte, MouseButtons.Right)
            Assert.Empty([Global].tSelectedHex)
        End Using
    End Sub

    ''' <summary>
    ''' Needs the image editor stand-in of stubs/ on PATH.
    ''' </summary>
    Private Shared Sub EditorOnPath()
        ' The stubs folder is four levels above the test binaries; prepending it to PATH finds its
        ' program before any other with the same name.
        Dim stubs As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs"))
        Environment.SetEnvironmentVariable("PATH", stubs & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    <Fact>
    Public Sub PictureOfSelectedHexesLiesOverThem()
        EditorOnPath()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            SelectHexMode(start)
            ' A 2 x 2 block across columns 2 and 3; the name check uses the first and last of
            ' these.
            Dim hexes As clsHex() = {[Global].Projekt(2, 2), [Global].Projekt(3, 2), [Global].Projekt(2, 3), [Global].Projekt(3, 3)}
            For Each hex As clsHex In hexes
                start.Klick(hex.Mitte)
            Next
            ' The terrain choice as "Edit selected Hex" offers it, with a blue terrain chosen.
            Dim blau As New clsTerrain
            blau.vColor = Color.Blue
            [Global].tEditWithTerrainList.Clear()
            [Global].tEditWithTerrainList.Add(blau)
            [Global].Projekt.EditBitmapFromSelectedHex(False, False, False, False, False)

            Dim pic As clsPicture = [Global].Projekt.tOverlays.ActivItem
            Assert.True(pic.bFromSelectedHex)
            Assert.Equal("Hex " & hexes(0).sName & " - " & hexes(3).sName, pic.sName)
            ' Drawn alone, the new picture is blue inside the four hexes and see-through beside
            ' them, within its box.
            Dim bmp As New Bitmap(CInt([Global].Projekt.MaxPoint.X), CInt([Global].Projekt.MaxPoint.Y))
            Using g As Graphics = Graphics.FromImage(bmp)
                [Global].Projekt.LayerPictureOverlays.Draw(g)
            End Using
            For Each hex As clsHex In hexes
                ' Inside each hex: the centre, a point 2 units in from corner 5 at centre height,
                ' and points 2 units in from the heights of corners 0 and 4.
                For Each p As PointF In {hex.Mitte, New PointF(hex.EckenArray(5).X + 2, hex.Mitte.Y), _
                        New PointF(hex.Mitte.X, hex.EckenArray(0).Y + 2), New PointF(hex.Mitte.X, hex.EckenArray(4).Y - 2)}
                    Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(CInt(p.X), CInt(p.Y)).ToArgb())
                Next
            Next
            ' Above the lower column and below the higher one.
            Assert.Equal(0, bmp.GetPixel(CInt(hexes(1).Mitte.X), CInt(hexes(0).RectangleF.Top + 2)).A)
            ' Both points lie inside the picture's bounding box, so alpha 0 there shows the shape
            ' follows the hexes rather than filling its box.
            Assert.Equal(0, bmp.GetPixel(CInt(hexes(2).Mitte.X), CInt(hexes(3).RectangleF.Bottom - 2)).A)
        End Using
    End Sub

    <Fact>
    Public Sub EditBitmapTakesTheEditorsFileBack()
        EditorOnPath()
        Using start As New MainFormStart
            start.NeueKarte(10, 10)
            start.Form.ToolTab.SelectedIndex = 3
            Dim pic As clsPicture = AddPicture()
            Dim vorher As Image = pic.Bild
            [Global].Projekt.bDidSave()
            ' The button hands the picture to the program on PATH and loads back the file it
            ' leaves, giving pic a new Bitmap.
            start.Form.CMDEditOverLayBitMap.PerformClick()
            Dim bmp As Bitmap = pic.Bild
            Assert.NotSame(vorher, bmp)
            ' The returned image keeps the red right half at (30,10) and the transparent left half
            ' at (10,10).
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(30, 10).ToArgb())
            Assert.Equal(0, bmp.GetPixel(10, 10).A)
            Assert.True([Global].Projekt.bDoIHaveToSave())
        End Using
    End Sub

End Class
