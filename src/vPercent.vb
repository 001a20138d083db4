Public Class vPercent
    Dim m_vItem As vItem
    Public Sub init(ByVal v As vItem)
        If v Is Nothing Then reset() : Exit Sub
        m_vItem = Nothing
        If v Is Nothing Then Exit Sub
        Dim K As vInterface.vOverlay = v
        ' vPercent must lie in 10 to 200, or setting Value throws. No item is held meanwhile, so
        ' the ValueChanged handler leaves the items and the project as they are.
        Track_Percent.Value = K.vPercent
        m_vItem = v
        PercentTXT.Text = tStr(Track_Percent.Value) & "%"
    End Sub
    Public Sub reset()
        ' Cleared first so the ValueChanged handler exits and no item is changed.
        m_vItem = Nothing
        Track_Percent.Value = 100
        PercentTXT.Text = "100%"
    End Sub
    Private Sub Track_Percent_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Track_Percent.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then Track_Percent.Value = 100
    End Sub

    Private Sub Track_Percent_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Track_Percent.ValueChanged
        If m_vItem Is Nothing Then Exit Sub
        Dim K As vInterface.vOverlay = m_vItem
        K.vPercent = Track_Percent.Value
        PercentTXT.Text = tStr(Track_Percent.Value) & "%"
        Projekt.bHaveToSave()
        vEineMap.vRefresh()
    End Sub
End Class
