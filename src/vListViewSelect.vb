''' <summary>
''' Read-only choice from a vListe: the entries drawn by the items themselves, a click makes one
''' the active item and raises vActivChanged.
''' </summary>
Public Class vListViewSelect

    Public Event vActivChanged(ByRef ev As vItem)

    Private m_Liste As vListe

    Public Sub init(ByRef liste As vListe)
        m_Liste = liste
        VBlatt1.init(m_Liste.g)
        Measure()
    End Sub

    Private Sub Measure()
        If m_Liste Is Nothing Then Exit Sub
        Dim sz As Size = m_Liste.MeasureListe(VBlatt1.Panel1.ClientSize.Width - 5)
        If sz.Height > VBlatt1.Panel1.ClientSize.Height Then
            sz = m_Liste.MeasureListe(VBlatt1.Panel1.ClientSize.Width - 5 - SystemInformation.VerticalScrollBarWidth)
        End If
        VBlatt1.PicBox.Size = sz
        VBlatt1.PicBox.Invalidate()
    End Sub

    Private Sub VBlatt1_MouseDown(ByVal e As System.Windows.Forms.MouseEventArgs, ByRef v As vItem) Handles VBlatt1.MouseDown
        If v Is Nothing Then Exit Sub
        m_Liste.hitItem(v)
        VBlatt1.PicBox.Invalidate()
        RaiseEvent vActivChanged(v)
    End Sub

    Private Sub vListViewSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Measure()
    End Sub

End Class
