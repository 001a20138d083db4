''' <summary>
''' Dialog whose direction buttons each pass one RichtungType value to Projekt.ShiftMap as soon as
''' they are clicked.
''' </summary>
Public Class FRMShift
    Public Sub init()

    End Sub

    ''' <summary>
    ''' Setting DialogResult before Close lets a caller using ShowDialog see OK; no shift happens
    ''' here, since each direction button has already made its own ShiftMap call.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CMD_N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_N.Click
        ' Each click makes its own ShiftMap call, so pressing a button twice requests two shifts
        ' in that direction.
        Projekt.ShiftMap(RichtungType.N)
    End Sub

    Private Sub CMD_NO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NO.Click
        Projekt.ShiftMap(RichtungType.NO)
    End Sub

    Private Sub CMD_SO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SO.Click
        Projekt.ShiftMap(RichtungType.SO)
    End Sub

    Private Sub CMD_S_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_S.Click
        Projekt.ShiftMap(RichtungType.S)
    End Sub

    Private Sub CMD_SW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SW.Click
        Projekt.ShiftMap(RichtungType.SW)
    End Sub

    Private Sub CMD_NW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NW.Click
        Projekt.ShiftMap(RichtungType.NW)
    End Sub
End Class
