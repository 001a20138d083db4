''' <summary>
''' Font button that runs the font dialog for the active item's vFont, or for the public Schriftart
''' field when init was never called. A True result marks the project as changed and lets pending
''' window messages run through DoEvents. It then redraws the list view and the map, or raises
''' Font_Changed.
''' </summary>
Public Class vFont

    Private m_Liste As vListe
    Private m_ListView As vListView
    Public Schriftart As Font

    Public Event Font_Changed()

    Public Sub init(ByRef ListeView As vListView, ByVal sTooltip As String)

        ToolTip1.SetToolTip(CMDFont, sTooltip)
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True

        m_ListView = ListeView
        m_Liste = ListeView.Liste

    End Sub

    '
    ' Click
    '
    Private Sub CMDFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDFont.Click

        If Not m_Liste Is Nothing Then

            ' With no active item there is nothing to edit, so the dialog is not shown.
            If m_Liste.ActivItem Is Nothing Then Exit Sub

            Dim vEdIt As vInterface.vEditItem = CType(m_Liste.ActivItem, vInterface.vEditItem)

            If getFontFromDialog(vEdIt.vFont) Then
                Projekt.bHaveToSave()
                DoEvents()
                m_ListView.vRefresh()
                vEineMap.vRefresh()
            End If

        Else

            If getFontFromDialog(Schriftart) Then
                Projekt.bHaveToSave()
                DoEvents()
                RaiseEvent Font_Changed()
            End If

        End If

    End Sub


End Class
