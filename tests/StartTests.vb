Public Class StartTests

    <Fact>
    Public Sub MainFormLoadsWithoutMap()
        Using start As New MainFormStart
            Assert.Equal(ProgModus.AnlegeModusTerrain, [Global].ProgrammModus)
            Assert.False(start.Form.PrintToolStripMenuItem.Enabled)
            Assert.False(start.Form.PrintToolStripButton.Enabled)
        End Using
    End Sub

End Class
