Public Class vListView

    Public Event vActivChanged(ByRef ev As vItem)
    Public Event vActivNew(ByRef ev As vItem)
    Public Event vNoActivNew()
    Public Event vActivDelete(ByRef ev As vItem, ByRef bOkDelete As Boolean)
    Public Event vUpDown_Changed()

    Public m_vBreite As vBreite
    Public m_vBreite2 As vBreite
    Public bEigenesNamensHandling As Boolean = False

    Private m_Liste As vListe

    Public ReadOnly Property Liste() As vListe
        Get
            Return m_Liste
        End Get
    End Property

    Public Sub init(ByRef liste As vListe, ByVal image As Image)
        m_Liste = liste
    End Sub

    Public Sub SetConectedControls()
    End Sub

    Public Sub vRefresh()
    End Sub

    Public Sub hitItem(ByRef v As vItem)
    End Sub

    Public Sub ScrollToActiv()
    End Sub

End Class
