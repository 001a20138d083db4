''' <summary>
''' Color button that opens a color dialog seeded with the active item's current color. When a color
''' is accepted, it stores that color in the item, redraws the list view and the map, and marks the
''' project as changed. After init2 it edits vColor2 instead of vColor. Without init, m_Liste stays
''' Nothing, so the button edits the public Farbe field and raises CMDFarbeClick instead.
''' </summary>
Public Class vFarbCMD

    Private m_Liste As vListe
    Private m_ListView As vListView
    Public Farbe As Color

    Public Event CMDFarbeClick()

    Private Sub vFarbCMD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Public Sub init(ByRef ListeView As vListView, ByVal sTooltip As String)

        ToolTip1.SetToolTip(CMDFarbe, sTooltip)
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True

        m_ListView = ListeView
        m_Liste = ListeView.Liste

    End Sub
    ''' <summary>
    ''' Set only by init2; it routes the dialog result to vColor2.
    ''' </summary>
    Private bSecond As Boolean = False

    Public Sub init2(ByRef ListeView As vListView, ByVal sTooltip As String)

        ToolTip1.SetToolTip(CMDFarbe, sTooltip)
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True

        m_ListView = ListeView
        m_Liste = ListeView.Liste

        bSecond = True
    End Sub

    Private Sub CMDFarbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDFarbe.Click

        Dim c As Color

        If Not m_Liste Is Nothing Then

            If m_Liste.ActivItem Is Nothing Then Exit Sub
            ' The active item must implement vInterface.vEditItem, otherwise the cast throws
            ' InvalidCastException.
            Dim vEdIt As vInterface.vEditItem = CType(m_Liste.ActivItem, vInterface.vEditItem)

            If bSecond = False Then
                If getColorFromDialog(vEdIt.vColor, c) Then
                    vEdIt.vColor = c

                    m_ListView.vRefresh()                   '   die ganze Map refreshen 
                    vEineMap.vRefresh()
                    Projekt.bHaveToSave()
                End If
            Else
                If getColorFromDialog(vEdIt.vColor2, c) Then
                    vEdIt.vColor2 = c
                    m_ListView.vRefresh()                   '   die ganze Map refreshen 
                    vEineMap.vRefresh()
                    Projekt.bHaveToSave()
                End If


            End If

        Else

            ' Farbe is updated before the event fires, so handlers read the new color.
            If getColorFromDialog(Farbe, c) Then
                Farbe = c
                RaiseEvent CMDFarbeClick()
            End If
        End If

    End Sub

End Class
