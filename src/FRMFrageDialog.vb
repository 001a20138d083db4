''' <summary>
''' Shows a titled question with an explanation. init fills the three texts, and each button records
''' OK or Cancel in DialogResult before closing the form.
''' </summary>
Public Class FRMFrageDialog
    Public Sub init(ByVal sTitel As String, ByVal sErklärung As String, ByVal sFrage As String)
        Me.Text = sTitel
        Me.ErklärungTXT.Text = sErklärung
        Me.Fragetxt.Text = sFrage
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult is set before Close so that a ShowDialog caller can read the answer.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
