''' <summary>
''' Progress window driven by its caller. init sets the title, starts a stopwatch and sizes the bar.
''' Each Pro call shows a work text and advances the bar, and Beenden stops the stopwatch, resets
''' the bar and closes the form.
''' </summary>
Public Class FRMLoading
    Dim Uhr As New clsStopUhr

    Private Sub FRMLoading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Refresh()
        DoEvents()

    End Sub
    Public Sub Pro(ByVal s As String, Optional ByVal i As Integer = 1)
        LBLWork.Text = s
        Me.Invalidate()
        Me.Refresh()
        DoEvents()

        ' Maximum grows by i when this step would pass it. For example, Value 9, Maximum 10 and i
        ' 3 raise Maximum to 13.
        If ProgBar.Maximum < ProgBar.Value + i Then
            ProgBar.Maximum += i
        End If

        If i > 1 Then
            Dim k As Integer
            For k = 1 To i
                ProgBar.PerformStep()
            Next
        Else
            ProgBar.PerformStep()
        End If
    End Sub
    Public Sub init(ByVal s As String, ByVal i As Integer)
        Me.Text = s
        Uhr.Start(s)
        ProgBar.Minimum = 0
        ProgBar.Maximum = i
        ProgBar.Step = 1
        ProgBar.Value = 0
        DoEvents()
    End Sub

    Public Sub Beenden()
        Uhr.StopIt("", False)
        ProgBar.Minimum = 0
        ProgBar.Maximum = 120
        ProgBar.Step = 1
        ProgBar.Value = 0
        Pro("Prepare", 5)
        Me.Close()
    End Sub

End Class
