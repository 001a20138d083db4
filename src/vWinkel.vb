''' <summary>
''' Binds the slider Track_Winkel to the rotation vWinkel of one overlay item. init loads the item's
''' angle while no item is held and only then attaches the item. From then on, each slider change
''' writes the angle back, marks the project for saving and refreshes the main map.
''' </summary>
Public Class vWinkel

    Dim bReset As Boolean
    Dim m_vItem As vItem
    Sub init(ByVal v As vItem)
        If v Is Nothing Then reset() : Exit Sub
        bReset = False
        m_vItem = Nothing
        Dim K As vInterface.vOverlay = v
        ' vWinkel must lie in -180 to 180, the slider's range, or setting Value throws. No item is
        ' held meanwhile, so the ValueChanged handler leaves the items and the project as they are.
        Track_Winkel.Value = K.vWinkel
        m_vItem = v
        DegreeTXT.Text = tStr(Track_Winkel.Value) & "°"
    End Sub
    Sub reset()
        bReset = True
        ' Cleared first so that setting the slider to 0 does not rotate the item that was shown
        ' before.
        m_vItem = Nothing
        Track_Winkel.Value = 0
        DegreeTXT.Text = "0°"
        bReset = False
    End Sub

    Private Sub Track_Winkel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Track_Winkel.MouseDown
        ' Right-click steps through the 60-degree angles 0, 60, 120, 180, -120, -60 and back to 0;
        ' any other angle snaps to 0.
        If e.Button = MouseButtons.Right Then
            Dim t As Integer = Track_Winkel.Value
            If t = 0 Then
                Track_Winkel.Value = 60
                Exit Sub
            End If
            If t = 60 Then
                Track_Winkel.Value = 120
                Exit Sub
            End If
            If t = 120 Then
                Track_Winkel.Value = 180
                Exit Sub
            End If
            If t = 180 Then
                Track_Winkel.Value = -120
                Exit Sub
            End If
            If t = -120 Then
                Track_Winkel.Value = -60
                Exit Sub
            End If
            If t = -60 Then
                Track_Winkel.Value = 0
                Exit Sub
            End If
            Track_Winkel.Value = 0
        End If
    End Sub

    Private Sub Track_Winkel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Track_Winkel.ValueChanged
        If m_vItem Is Nothing Then Exit Sub
        Dim K As vInterface.vOverlay = m_vItem
        K.vWinkel = Track_Winkel.Value
        DegreeTXT.Text = tStr(Track_Winkel.Value) & "°"
        Projekt.bHaveToSave()
        vEineMap.vRefresh()
        ' The map's active angle follows the angle now stored on the item.
        vEineMap.AktivWinkel = K.vWinkel

    End Sub
End Class
