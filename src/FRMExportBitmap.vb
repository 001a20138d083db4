' Lets the user pick a scale factor for a bitmap export and keeps the chosen factor and pixel size
' in public fields. On load, checkSize tries each factor from 0.25 up to 8 in that order. It
' labels each factor that fits with its size and disables the rest. Because each fitting option is
' checked in turn, the largest one that fits ends up selected. The CheckedChanged handlers then
' call makeSize to refresh multiplyer, w1 and h1.
Imports System.Math

Public Class FRMExportBitmap
    Public multiplyer As Single
    Public w1 As Integer
    Public h1 As Integer


    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMExportBitmap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call checkSize(0.25, Radio025)
        Call checkSize(0.5, Radio05)
        Call checkSize(1, Radio1)
        Call checkSize(2, Radio2)
        Call checkSize(4, Radio4)
        Call checkSize(8, Radio8)

        ' If 8x fits, the default drops back to 4x.
        If Radio8.Checked Then Radio4.Checked = True


    End Sub

    Private Function checkSize(ByVal multi As Single, ByRef r As Windows.Forms.RadioButton) As Boolean

        Dim w As Long, h As Long, s As Single
        ' Assigning to Long rounds the scaled width to a whole number.
        w = (Projekt.MaxPoint.X + Projekt.fHalbeRandBreite - Projekt.X_RandBreite) * multi
        h = Projekt.MaxPoint.Y * multi

        ' A width or height above 16100 pixels rules the factor out.
        If w <= 16100 And h <= 16100 Then

            ' Estimate at 3 bytes per pixel in MiB, e.g. 2000 x 1000 gives 6,000,000 bytes, about
            ' 5.72 MB.
            s = (w * h * 3) / (1024 * 1024)


            With r
                .Text = .Text & " " & w.ToString & " x " & h.ToString & "   ( " & Format(s, "n") & " MB  *.bmp )"
                ' Checking fires the matching CheckedChanged handler, so w1 and h1 are set during
                ' load too.
                .Checked = True
                multiplyer = multi

                Return True

            End With

        Else
            r.Enabled = False

            Return False
        End If

    End Function

    Private Function makeSize(ByVal multi As Single) As Boolean


  
            ' Uses the same size formula as checkSize, but stores the result in the Integer
            ' fields.
            w1 = (Projekt.MaxPoint.X + Projekt.fHalbeRandBreite - Projekt.X_RandBreite) * multi
            h1 = Projekt.MaxPoint.Y * multi
            Me.multiplyer = multi

        ' Nothing converts to False for a Boolean.
        Return Nothing
    End Function

    Private Sub Radio025_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio025.CheckedChanged
        If Radio025.Checked Then Call makeSize(0.25)
    End Sub

    Private Sub Radio05_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio05.CheckedChanged
        If Radio05.Checked Then Call makeSize(0.5)
    End Sub

    Private Sub Radio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio1.CheckedChanged
        If Radio1.Checked Then Call makeSize(1)
    End Sub

    Private Sub Radio2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio2.CheckedChanged
        If Radio2.Checked Then Call makeSize(2)
    End Sub

    Private Sub Radio4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio4.CheckedChanged
        If Radio4.Checked Then Call makeSize(4)
    End Sub

    Private Sub Radio8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio8.CheckedChanged
        If Radio8.Checked Then Call makeSize(8)
    End Sub
End Class
