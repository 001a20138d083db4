Public Class vListViewSelect

    Public Event vActivChanged(ByRef ev As vItem)

    Private m_Liste As vListe

    Public Sub init(ByRef liste As vListe)
        m_Liste = liste
    End Sub

End Class
