''' <summary>
''' The menus around the map: view options, zoom and transparency, Edit Hexgrid, help, the trial
''' notices and the save question on closing.
''' </summary>
Public Class AppTests

    <Fact>
    Public Sub ViewOptionsAreSavedWithTheMap()
        Using start As New MainFormStart
            start.NeueKarte(5, 5)
            [Global].Projekt.bDidSave()
            start.Form.HexnumbersToolStripMenuItem.PerformClick()
            start.Form.BorderToolStripMenuItem.PerformClick()
            Assert.False([Global].Projekt.Options.opt_bShowHexNumbers)
            Assert.False([Global].Projekt.Options.opt_bMitRand)
            Assert.True([Global].Projekt.bDoIHaveToSave)
            start.Form.PrintRangesToolStripMenuItem.PerformClick()
            Assert.True(bShowPrintRanges)
        End Using
    End Sub

    ''' <summary>
    ''' The sum of red, green and blue over the minimap's picture.
    ''' </summary>
    Private Shared Function Helligkeit(ByVal m As vMiniMap) As Long
        Dim bmp As Bitmap = CType(GetType(vMiniMap).GetField("m_Bild", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m), Bitmap)
        Dim n As Long
        For x As Integer = 0 To bmp.Width - 1
            For y As Integer = 0 To bmp.Height - 1
                Dim c As Color = bmp.GetPixel(x, y)
                n += CLng(c.R) + c.G + c.B
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub ZoomAndTransparency()
        Using start As New MainFormStart
            start.NeueKarte(5, 5)
            Dim nBreite As Integer = start.Form.VMap1.Bild1.Width
            start.Form.TrackBarZoom.Value = 170
            Assert.Equal(nBreite / 2, start.Form.VMap1.Bild1.Width, 0)
            ' The minimap turns pale with the map, and level 0 brings its colours back.
            CType([Global].Projekt.tTerrain.DefaultItem, clsTerrain).vColor = Color.Green
            start.Form.CMDTrans3.Checked = True
            Assert.Equal(3, [Global].Projekt.nTransparentLevel)
            Dim nBlass As Long = Helligkeit(start.Form.VMiniMap1)
            start.Form.CMDTrans0.Checked = True
            Assert.True(nBlass > Helligkeit(start.Form.VMiniMap1))

            ' A click low on the minimap scrolls the map there.
            start.Form.TrackBarZoom.Value = 0
            Application.DoEvents()
            Dim pic As PictureBox = start.Form.VMiniMap1.Pic
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(pic, New Object() {New MouseEventArgs(MouseButtons.Left, 1, pic.ClientSize.Width \ 2, pic.ClientSize.Height * 3 \ 4, 0)})
            Assert.True(start.Form.VMap1.Panel.AutoScrollPosition.Y < 0)
        End Using
    End Sub

    ''' <summary>
    ''' A map too large for the largest zoom, opened from the command line: the zoom stays at the
    ''' one the map picture is sized for.
    ''' </summary>
    <Fact>
    Public Sub ZoomStopsWhereTheMapOutgrowsItsPicture()
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "AppTestsLarge.hm")
        [Global].Projekt = New clsProjekt(19, 19, 100, 100, Color.White)
        [Global].Projekt.Options.SetDefaultOptions()
        [Global].Projekt.sFilename = sFile
        SaveProjekt()
        Using start As New MainFormStart(sFile)
            Dim P As clsProjekt = [Global].Projekt
            Assert.Equal(sFile, P.sFilename)
            start.Form.TrackBarZoom.Value = 0
            Assert.Equal(CInt((P.MaxPoint.X + P.fHalbeRandBreite - P.X_RandBreite) * start.Form.VMap1.Zoom), start.Form.VMap1.Bild1.Width)
        End Using
        IO.File.Delete(sFile)
    End Sub

    ''' <summary>
    ''' The style is applied while the dialog is open; Cancel brings back the old names.
    ''' </summary>
    <Fact>
    Public Sub EditHexgridCancelRestores()
        Using start As New MainFormStart
            start.NeueKarte(5, 5)
            Dim sVorher As String = [Global].Projekt(1, 2).sName
            Dim sImDialog As String = ""
            Antworte(Of FRMEditHexgrid)(Sub(f)
                                            f.RBNummernMitPunkt.Checked = True
                                            sImDialog = [Global].Projekt(1, 2).sName
                                            f.CMDCancel.PerformClick()
                                        End Sub)
            start.Form.EditHexgridToolStripMenuItem.PerformClick()
            Assert.Equal("B3", sVorher)
            Assert.Equal("02.03", sImDialog)
            Assert.Equal(sVorher, [Global].Projekt(1, 2).sName)
        End Using
    End Sub

    <Fact>
    Public Sub HelpPanelAndAboutBox()
        Using start As New MainFormStart
            Dim bZu As Boolean = start.Form.SplitContainer1.Panel2Collapsed
            start.Form.ShowHelpToolStripMenuItem.PerformClick()
            Assert.NotEqual(bZu, start.Form.SplitContainer1.Panel2Collapsed)
            Dim bAbout As Boolean
            Antworte(Of FRMAboutBox)(Sub(f)
                                         bAbout = True
                                         f.Close()
                                     End Sub)
            start.Form.AboutHexDraw10ToolStripMenuItem.PerformClick()
            Assert.True(bAbout)
        End Using
    End Sub

    <Fact>
    Public Sub TrialShowsNoticeAndStopsAt20()
        Using start As New MainFormStart
            Dim nMax As Decimal
            Antworte(Of FRMneu)(Sub(f)
                                    nMax = Math.Max(f.NUD_Spalten.Maximum, f.NUD_Zeilen.Maximum)
                                    f.CMDCancel.PerformClick()
                                End Sub)
            start.Form.NewToolStripMenuItem.PerformClick()
            Assert.Equal(20D, nMax)
            start.NeueKarte(5, 5)
            Dim sTitel As New Text.StringBuilder
            AntworteMeldung("OK", sTitel)
            start.Form.PrintToolStripMenuItem.PerformClick()
            Assert.Equal("Trial Version", sTitel.ToString)
        End Using
    End Sub

    ''' <summary>
    ''' Closing a changed map asks; Cancel keeps the window, No closes without saving.
    ''' </summary>
    <Fact>
    Public Sub ClosingAsksToSave()
        Using start As New MainFormStart
            start.NeueKarte(5, 5)
            AntworteMeldung("Cancel")
            start.Form.Close()
            Assert.False(start.Form.IsDisposed)
            Assert.True(start.Form.Visible)
            AntworteMeldung("No")
            start.Form.Close()
            Assert.False(start.Form.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Closing with the map saved stores the help setting: the next start shows the panel so.
    ''' </summary>
    <Fact>
    Public Sub ClosingASavedMapKeepsTheHelpSettingForTheNextStart()
        Dim bZu As Boolean
        Using start As New MainFormStart
            start.NeueKarte(5, 5)
            [Global].Projekt.bDidSave()
            start.Form.ShowHelpToolStripMenuItem.PerformClick()
            bZu = start.Form.SplitContainer1.Panel2Collapsed
            start.Form.Close()
        End Using
        Using start As New MainFormStart
            Assert.Equal(bZu, start.Form.SplitContainer1.Panel2Collapsed)
            ' The setting goes back for the tests after this one.
            start.Form.ShowHelpToolStripMenuItem.PerformClick()
            start.Form.Close()
        End Using
    End Sub

End Class
