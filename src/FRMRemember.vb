''' <summary>
''' Shows a hint's text and records its showing on the clsHint that init stores, so init must run
''' before the form closes. Each close raises nTimesShown, and a checked box sets nNotAgain.
''' </summary>
Public Class FRMRemember
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Dim hint As clsHint

    Sub init(ByRef c As clsHint)

        hint = c
        ' The checkbox is offered only from the second showing on, because the count rises only on
        ' close.
        If hint.nTimesShown >= 1 Then
            ChKDidRead.Visible = True
        Else
            ChKDidRead.Visible = False
        End If
        TXT.Text = hint.sHint

    End Sub

    Private Sub FRMRemember_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ChKDidRead.Checked Then
            hint.nNotAgain = 1
        End If
        ' This runs on every close, OK or not.
        hint.nTimesShown += 1

    End Sub


End Class
