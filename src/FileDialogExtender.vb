Public Class FileDialogExtender

    Public Enabled As Boolean
    Private m_View As DialogViewTypes

    Public Sub New(ByVal view As DialogViewTypes, ByVal bEnabled As Boolean)
        m_View = view
        Enabled = bEnabled
    End Sub

    Public Sub WndProc(ByRef m As System.Windows.Forms.Message)
    End Sub

End Class
