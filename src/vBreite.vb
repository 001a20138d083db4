''' <summary>
''' Numeric width editor that pushes its value into the active item of a list view's list, or only
''' raises Breite_ValueChanged when it was never bound. init binds it as the list view's first width
''' control, and init2 binds it as the second, which writes vBreite2 instead of vBreite. bOnInit is
''' held True while binding and while ShowBreite displays an item's value. That way those
''' programmatic changes don't write back, raise the event or mark the project as changed.
''' </summary>
Public Class vBreite

    Private m_Liste As vListe
    Private m_ListView As vListView

    Public Event Breite_ValueChanged()
    Private bOnInit As Boolean = True       ' steht hoch bis alles Initialsiert ist.
    ''' <summary>
    ''' Set only by init2; it makes ValueChanged write to vBreite2 instead of vBreite.
    ''' </summary>
    Private bSecond As Boolean = False


    Public Sub init(ByRef ListeView As vListView, ByVal sTooltip As String)
        bOnInit = True

        ToolTip1.SetToolTip(NumUpDown_Breite, sTooltip)
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True

        m_ListView = ListeView
        m_Liste = ListeView.Liste
        m_ListView.m_vBreite = Me
        bOnInit = False
    End Sub

    Public Sub init2(ByRef ListeView As vListView, ByVal sTooltip As String)
        bOnInit = True

        ToolTip1.SetToolTip(NumUpDown_Breite, sTooltip)
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True

        ' Raising Minimum can clamp and change the current value, but bOnInit is still True, so
        ' that change is not written to any item.
        NumUpDown_Breite.Minimum = 0
        m_ListView = ListeView
        m_Liste = ListeView.Liste
        m_ListView.m_vBreite2 = Me
        bSecond = True
        bOnInit = False
    End Sub


    Public Property Breite() As Single
        Get
            Return NumUpDown_Breite.Value
        End Get
        Set(ByVal value As Single)
            ' Unlike ShowBreite, this goes through ValueChanged, so a bound control also writes
            ' the value into the active item; a value outside Minimum..Maximum throws.
            NumUpDown_Breite.Value = value
        End Set
    End Property

    ''' <summary>
    ''' Shows a value of the active item (vListView.SetConectedControls) without writing it back:
    ''' bOnInit keeps ValueChanged quiet.
    ''' </summary>
    Public Sub ShowBreite(ByVal value As Single)
        bOnInit = True
        NumUpDown_Breite.Value = value
        bOnInit = False
    End Sub

    '
    'Change
    '
    Private Sub NumUpDown_Breite_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDown_Breite.ValueChanged

        If Not m_Liste Is Nothing Then

            If bOnInit Then Exit Sub
            If m_Liste.ActivItem Is Nothing Then Exit Sub

            ' The active item must implement vInterface.vEditItem, or the cast throws.
            Dim vEdIt As vInterface.vEditItem = CType(m_Liste.ActivItem, vInterface.vEditItem)
            If bSecond = False Then
                vEdIt.vBreite = NumUpDown_Breite.Value
                RaiseEvent Breite_ValueChanged()
                Projekt.bHaveToSave()
                vEineMap.vRefresh()
            Else
                vEdIt.vBreite2 = NumUpDown_Breite.Value
                RaiseEvent Breite_ValueChanged()
                Projekt.bHaveToSave()
                vEineMap.vRefresh()
            End If

        Else
            RaiseEvent Breite_ValueChanged()
        End If

    End Sub

End Class
