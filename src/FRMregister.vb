''' <summary>
''' Asks the user for a key. OK copies the text box into the public sValue for the caller, and
''' Cancel leaves sValue unchanged.
''' </summary>
Public Class FRMregister
    Public sValue As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        sValue = TXTKey.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub FRMregister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DoEvents()
        TXTKey.Focus()
        ' The box is emptied on every load, so no earlier entry is shown.
        TXTKey.Text = ""
    End Sub

End Class
