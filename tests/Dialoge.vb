''' <summary>
''' Answers a modal dialog as a person would: a timer of the message loop that ShowDialog runs finds
''' the open dialog and hands it to the answer once.
''' </summary>
Public Module Dialoge

    Public Sub Antworte(Of T As Form)(ByVal antwort As Action(Of T))
        Antworte(Function(f) TypeOf f Is T, Sub(f) antwort(DirectCast(f, T)))
    End Sub

    ''' <summary>
    ''' Answers the next message box with the button of that text and returns its caption in the
    ''' box sTitel once answered.
    ''' </summary>
    Public Sub AntworteMeldung(ByVal sKnopf As String, Optional ByVal sTitel As Text.StringBuilder = Nothing)
        Antworte(Function(f) f.GetType().Name = "MessageBoxForm",
                 Sub(f)
                     If sTitel IsNot Nothing Then sTitel.Append(f.Text)
                     For Each c As Control In f.Controls
                         If TypeOf c Is Button AndAlso c.Text = sKnopf Then CType(c, Button).PerformClick() : Exit For
                     Next
                 End Sub)
    End Sub

    Private Sub Antworte(ByVal passt As Func(Of Form, Boolean), ByVal antwort As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Visible AndAlso passt(f) Then
                                           timer.Stop()
                                           timer.Dispose()
                                           antwort(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

End Module
