''' <summary>
''' Opens the main form with no map and checks that it starts in terrain mode, shows the terrain
''' help text, and keeps printing disabled.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormLoadsWithoutMap()
        Using start As New MainFormStart
            Assert.Equal(ProgModus.AnlegeModusTerrain, [Global].ProgrammModus)
            Assert.Equal("Choose a terrain in the list and click hexes on the map to paint them with it.", start.Form.TXTHelp.Text)
            Assert.False(start.Form.PrintToolStripMenuItem.Enabled)
        End Using
    End Sub

End Class
