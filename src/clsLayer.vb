''' <summary>
''' Holds the drawable items of one kind in a list, draws them in order, and, when a parent list is
''' given, ties them to parent items through vParent of the vOverlay interface. Every item in the
''' list must implement vOverlay, because reordering, counting, resizing and parent deletion all
''' cast to it. ParentDelete asks the user before removing a parent's children, using prompt texts
''' set up by the first constructor.
''' </summary>
<Serializable()> Public Class clsLayer
    Inherits vItem


#Region "types & Local variables"
    Private m_tDrawItems As vListe
    Private m_tParents As vListe

    Public sTitel As String
    Public sErklärung As String
    Public sFrage As String
#End Region

#Region "Property's"
    Public ReadOnly Property tDrawItems() As vListe
        Get
            Return m_tDrawItems

        End Get
    End Property


#End Region

#Region "Functions Delete"
    Public Sub AddItem(ByRef v As vItem)
        m_tDrawItems.Add(v)

    End Sub

    Public Sub DeleteItem(ByRef v As vItem)

        m_tDrawItems.hitItem(v)
        m_tDrawItems.DeleteItem()
    End Sub

    Public Sub DeleteAllItems()
        m_tDrawItems.Clear()
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the list in the order of the parent list, keeping each parent's children together
    ''' in their previous relative order. Items whose vParent is not in the parent list are not put
    ''' back. Without a parent list nothing changes.
    ''' </summary>
    Public Sub ParentOrderChanged()
        If m_tParents Is Nothing Then Exit Sub
        Dim l As vListe = New vListe
        For Each p As vItem In m_tParents
            For Each v As vItem In m_tDrawItems
                Dim ov As vInterface.vOverlay = v
                If p Is ov.vParent Then l.Add(v)
            Next
        Next
        m_tDrawItems.Clear()
        For Each v As vItem In l
            m_tDrawItems.Add(v)
        Next


    End Sub

    Public Function sAnzahlName() As String
        Return m_tDrawItems.sAnzahlName
    End Function

    ''' <summary>
    ''' Counts items whose vParent is the very same object as v; the implicit return value starts at
    ''' 0, so a parent with no children gives 0.
    ''' </summary>
    Public Function ChildCount(ByVal v As vItem) As Integer
        For Each child As vItem In m_tDrawItems
            Dim ov As vInterface.vOverlay = child
            If v Is ov.vParent Then ChildCount += 1
        Next
    End Function


    Public Sub New(ByVal EinZahl As String, ByVal MehrZahl As String, ByRef tParentListe As vListe)
        m_tDrawItems = New vListe(EinZahl, MehrZahl)
        m_tParents = tParentListe
        sName = MehrZahl & " Layer"
        ' Templates for ParentDelete: with EinZahl "Unit" and a parent named "Hill", the title
        ' becomes "Delete Unit: 'Hill'" and the question "Do you really want to delete 'Hill' ?".
        ' In the explanation, XXX becomes the name and nX becomes the child count formatted by
        ' Functions.tStr.
        sTitel = "Delete " & EinZahl & ": '"
        sErklärung = "nX 'XXX' will be removed from the Map"
        sFrage = "Do you really want to delete '"

    End Sub

    Public Sub GrößeÄndern(ByVal verändern As Single, ByVal shiftX As Single, ByVal shiftY As Single)
        Dim lDelete As New vListe
        ' Items whose vGrößeÄndern returns False are collected first and removed after the loop,
        ' since deleting inside the For Each would change the list being enumerated.
        For Each v As vItem In m_tDrawItems
            Dim ov As vInterface.vOverlay = v

            If Not ov.vGrößeÄndern(verändern, shiftX, shiftY) Then lDelete.Add(v)

        Next
        For Each v As vItem In lDelete

            m_tDrawItems.hitItem(v)
            m_tDrawItems.DeleteItem()
        Next
    End Sub

    ''' <summary>
    ''' Returns True when the parent has no children, or when the user agreed and its children were
    ''' removed. Returns False only when the user declined, leaving the layer unchanged.
    ''' </summary>
    Public Function ParentDelete(ByVal v As vItem) As Boolean
        Dim c As Integer = ChildCount(v)
        If c > 0 Then
            Dim sT As String = sTitel & v.sName & "'"
            Dim s1 As String = sErklärung.Replace("XXX", v.sName)
            s1 = s1.Replace("nX", Functions.tStr(c))
            Dim s2 As String = sFrage & v.sName & "' ?"

            If Functions.Frage(sT, s1, s2) Then
                Dim lDelete As New vListe
                For Each child As vItem In m_tDrawItems
                    Dim ov As vInterface.vOverlay = child
                    If v Is ov.vParent Then lDelete.Add(child)
                Next


                For Each child As vItem In lDelete
                    m_tDrawItems.hitItem(child)
                    m_tDrawItems.DeleteItem()
                Next
                Return True
            End If
            Return False
        Else

            Return True
        End If

    End Function

    ''' <summary>
    ''' Wraps an existing list with no parent list, so ParentOrderChanged does nothing and the
    ''' prompt texts stay unset.
    ''' </summary>
    Public Sub New(ByRef tListe As vListe)
        m_tDrawItems = tListe
        m_tParents = Nothing
        sName = tListe.sName & " Layer"
    End Sub

    Public Overrides Function CopyMe() As vItem

    End Function

    Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)
        ' Items are drawn in list order, so later ones paint over earlier ones.
        For Each ov As vItem In m_tDrawItems

            ov.Draw(gr)
        Next
    End Sub


End Class
