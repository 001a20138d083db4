' Keeps an ordered list of vItem objects and one active item, and is itself a vItem, so a whole
' list can be drawn and hit-tested like a single item. Add, AddTop, DeleteItem, NewItem and
' UpDownList change m_liste, move m_Activ where needed, and then call setOrder so each item's
' nOrder matches its position. MeasureListe stacks the items into one column by setting Top, Left,
' Width and Height. Draw, nActivScrollPos and SherlockItem read those values, so MeasureListe has
' to run before them.
Option Explicit On

<Serializable()> _
Public Class vListe
    Inherits vItem
    Implements ICollection

    ''' <summary>
    ''' Item order here is the draw order and the source of every nOrder value.
    ''' </summary>
    Private m_liste As New List(Of vItem)
    ''' <summary>
    ''' Read and set through bKeepLast; when True, DeleteItem will not remove the only remaining
    ''' item.
    ''' </summary>
    Private bMayNotDeleteLast As Boolean = False

    Private m_sMehrzahl As String
    Private m_sEinzahl As String
    ''' <summary>
    ''' The selected item; Add and AddTop set it when the list goes from empty to one item, and
    ''' Clear resets it to Nothing.
    ''' </summary>
    Private m_Activ As vItem

    ' Start Grafik Part Variablen
    Const fZeilenAbstand As Single = 2.0 'in cm 
    Const fRandAbstand As Single = 2.0 'in cm 
    ''' <summary>
    ''' Row width from the last MeasureListe call, including the 4 units it adds at the end.
    ''' </summary>
    Private fZeilenBreite As Single


    ' Ende Gafik Part Variablen


    ''
    '$ - Start ICollection
    '

    ' ICollection
    ' ############################################################## 

    '
    ' Implements ICollection.Count
    '
    Public ReadOnly Property Count() As Integer Implements ICollection.Count
        Get
            Return m_liste.Count
        End Get
    End Property
    '
    ' Implements IEnumerable.GetEnumerator
    '
    Public Function GetEnumerator() As IEnumerator Implements _
        IEnumerable.GetEnumerator
        ' Hands out the inner List's enumerator, so changing the list inside a For Each over a
        ' vListe throws InvalidOperationException.
        Return m_liste.GetEnumerator
    End Function
    '
    ' Implements ICollection.IsSynchronized
    '
    Public ReadOnly Property IsSynchronized() As Boolean Implements _
        ICollection.IsSynchronized
        Get
            Return False
        End Get
    End Property
    '
    ' Implements ICollection.SynqRoot
    '
    Public ReadOnly Property SyncRoot() As Object Implements _
        ICollection.SyncRoot
        Get
            Return Nothing
        End Get
    End Property
    '
    ' Stub for Implements ICollection.CopyTo
    '
    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements ICollection.CopyTo
        Try
            ' The exception is caught at once and passed to Fehler; nothing is written into the
            ' array.
            Throw New System.Exception("CopyTo von Implements ICollection.CopyTo nicht implementiert " & Me.sName)
        Catch ex As Exception
            Call Fehler(ex, "")
        End Try
    End Sub


    ' 
    '$ - Start ANFANG

    Public Function sAnzahlName() As String

        ' seit 31.10.2008 elegante Lösung
        Dim n As Integer = m_liste.Count
        ' With Einzahl "Point" and Mehrzahl "Points", counts 0, 1 and 3 give "no Point", "one
        ' Point" and "3 Points".
        If n = 0 Then Return "no " + m_sEinzahl
        If n = 1 Then Return "one " + m_sEinzahl
        Return n.ToString() + " " + m_sMehrzahl

    End Function

    Public Sub New(ByVal EinZahl As String, ByVal MehrZahl As String)

        '$ - Start ANFANG
        m_sMehrzahl = MehrZahl
        m_sEinzahl = EinZahl
        ' For Mehrzahl "Points" the name becomes "Points Liste"; the parameterless constructor
        ' leaves both names and sName unset.
        sName = m_sMehrzahl + " Liste" ' NEU 4.6.2012

    End Sub

    Public Sub New()
        ' do nothing
    End Sub
    Public Overrides Function CopyMe() As vItem
        ' The new list receives the same item objects through Add; the items themselves are not
        ' copied.
        Dim li As New vListe(m_sEinzahl, m_sMehrzahl)
        Dim it As vItem
        For Each it In m_liste
            li.Add(it)
        Next
        setOrder()
        Return li.g
    End Function
    ''
    '$ - Start add Functions
    '
    Public Sub Add(ByRef v As vItem)

        m_liste.Add(v)
        If m_liste.Count = 1 Then m_Activ = v
        Call setOrder() ' nicht vergessen füllt Ord3 etc
    End Sub

    Public Sub AddTop(ByRef v As vItem)

        ' Inserting at the front shifts every other item one place, so setOrder must renumber all
        ' of them.
        m_liste.Insert(0, v)
        If m_liste.Count = 1 Then m_Activ = v
        Call setOrder() ' ord vergessen
    End Sub

    ''
    '$ - Start clear Function
    '
    Public Sub Clear()

        m_liste.Clear()
        m_Activ = Nothing 'armes project zur Rettung nur manuell hmmmm irgend wann mal wird das aber burnen
    End Sub


    Public Function Contains(ByRef v As vItem) As Boolean

        Return m_liste.Contains(v)
    End Function

    ' seit 21.11.2008
    Public Sub hitItem(ByRef v As vItem)

        ' Only an item that is in the list can become active; otherwise a message box is shown and
        ' m_Activ stays as it was.
        If m_liste.Contains(v) Then
            m_Activ = v
        Else
            MsgBox("errror in Liste " + sMehrzahl, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        End If
    End Sub


    Public Property bKeepLast() As Boolean
        Get
            Return bMayNotDeleteLast
        End Get
        Set(ByVal value As Boolean)
            bMayNotDeleteLast = value
        End Set
    End Property

    Public Sub DeleteItem()

        If m_liste.Count = 0 Then Return
        If m_liste.Count = 1 Then
            If bMayNotDeleteLast = False Then
                m_liste.Remove(m_Activ)
                m_Activ = Nothing
            End If
            Return
        End If

        Dim nextone As vItem

        ' The new active item is the one before the deleted item, or the second item when the
        ' first is deleted: for [A,B,C] with C active, B becomes active, and with A active, B
        ' becomes active.
        If m_liste(0) Is m_Activ Then
            nextone = m_liste(1)
        Else
            Dim v As vItem
            ' If m_Activ is not in the list, this loop runs to the end, so nextone is the last
            ' item and that item becomes active.
            For Each v In m_liste
                If v Is m_Activ Then Exit For
                nextone = v
            Next
        End If

        m_liste.Remove(m_Activ)
        If nextone IsNot Nothing Then
            m_Activ = nextone
        End If
        Call setOrder()
    End Sub


    Public Sub NewItem()
        ' Ordner und N3 herstellen

        If m_Activ IsNot Nothing Then
            ' The copy comes from the active item's CopyMe, is appended at the end, and becomes
            ' the active item; if CopyMe returns Nothing, there is no active item afterwards.
            Dim newone As vItem = m_Activ.CopyMe
            If Not newone Is Nothing Then
                m_liste.Add(newone)
                hitItem(newone)
            Else
                m_Activ = Nothing
            End If
        End If
        ' Lays the list out again with width 0, so every item's Width becomes 0 until the next
        ' MeasureListe call with a real width.
        Call MeasureListe(0)
        Call setOrder()
    End Sub


    Public Sub setOrder()
        Dim i As Integer ' Schleifenvariable
        For Each v As vItem In m_liste
            ' i starts at 0, so the first item gets nOrder 0, the second 1, and so on.
            v.nOrder = i 'ord3 Reihenfolge Zeichnen
            i += 1
        Next ' ICollection
    End Sub


    Public Function UpDownList(ByVal value As Decimal) As Boolean


        Dim act As vItem = m_Activ
        Dim i As Integer
        Dim iZiel As Integer

        ' A value of 1 moves the active item one place toward the front, and -1 moves it one place
        ' toward the end; any other value moves nothing but still returns True.
        If value = 1 Then ' up

            For Each v As vItem In m_liste
                If v Is act Then
                    iZiel = i - 1
                    If iZiel = -1 Then Return False
                End If
                i = i + 1

            Next
            m_liste.Remove(act)
            ' For [A,B,C] with B active, iZiel is 0; removing B gives [A,C], and inserting at 0
            ' gives [B,A,C]. The function returns False when the item is already first.
            m_liste.Insert(iZiel, act)
        ElseIf value = -1 Then ' down

            For Each v As vItem In m_liste
                If v Is act Then
                    iZiel = i + 1
                    If iZiel = m_liste.Count Then Return False
                End If
                i = i + 1
            Next
            m_liste.Remove(act)
            ' Moving B down gives iZiel 2, so [A,C] becomes [A,C,B]; the function returns False
            ' when the item is already last.
            m_liste.Insert(iZiel, act)
        End If
        Call setOrder()
        Return True
    End Function


    ''
    '$ - Start sListName get Property 
    '
    Public ReadOnly Property sMehrzahl() As String

        Get
            Return m_sMehrzahl
        End Get
    End Property

    ''
    '$ - Start sListName get Property 
    '
    Public ReadOnly Property sEinzahl() As String
        Get
            Return m_sEinzahl
        End Get
    End Property


    '
    '$ - Start Function TestEinheit
    '
    Function getNameMitZahl() As String
        'Auto Eheiten
        Dim ii As Integer
        If m_liste.Count = 0 Then Return sEinzahl + " 1"
        Dim maxi As Integer
        For Each v As vItem In m_liste
            ' Names are matched without regard to case; with Einzahl "Point" and names "Point 1",
            ' "point 4" and "Other", maxi reaches 4 and the result is "Point 5". Suffixes that are
            ' not numbers are skipped.
            If InStr(v.sName, sEinzahl + " ", CompareMethod.Text) = 1 Then
                Dim s As String = Mid(v.sName, (sEinzahl + " ").Length + 1)
                If IsNumeric(s) Then
                    ii = CInt(Val(s))
                    If ii > maxi Then maxi = ii
                End If
            End If
        Next
        maxi += 1
        Return sEinzahl + " " + Trim(Str(maxi))
    End Function


    '
    '$ - Start Array Functions
    '
    Default Public ReadOnly Property index(ByVal i As Integer) As vItem
        Get
            ' An index outside 0 to Count-1 throws the List's ArgumentOutOfRangeException.
            Return m_liste.Item(i)
        End Get
    End Property

    Public ReadOnly Property DefaultItem() As vItem

        Get
            If m_liste.Count > 0 Then
                Return m_liste.Item(0) ' >>>>
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property ActivItem() As vItem

        Get
            Return m_Activ
        End Get
    End Property

    Public Overrides Sub Draw(ByRef gr As Drawing.Graphics)

        For Each v As vItem In m_liste
            If v Is m_Activ Then
                ' The active item is drawn with its highlighted method; all other items are drawn
                ' with the plain one.
                v.DrawActivItem(gr)
            Else
                v.DrawItem(gr)
            End If

        Next
    End Sub

    Public Function MeasureListe(ByVal picBoxWidht As System.Single) As System.Drawing.Size
        Dim Sz As New Size
        Dim fDrawPosTop As Single = fZeilenAbstand
        Dim fDrawPosLeft As Single = fRandAbstand
        fZeilenBreite = 0
        ' A negative width is treated as 0, because the row width never drops below the starting
        ' value.
        If fZeilenBreite < picBoxWidht Then fZeilenBreite = picBoxWidht

        For Each v As vItem In m_liste
            ' Each row is 20 high with a 2-unit gap, starting at 2; three items at width 300 get
            ' tops 2, 24 and 46 and leave fDrawPosTop at 68, so the result is 304 x 68.
            v.Height = 20 ' TitelHeight
            v.Width = fZeilenBreite
            v.Top = fDrawPosTop
            v.Left = fDrawPosLeft

            fDrawPosTop += v.Height + fZeilenAbstand
            If v Is ActivItem Then
            End If
        Next
        For Each v As vItem In m_liste
            v.Width = fZeilenBreite
        Next

        fZeilenBreite += 4
        ' Adding 0.5 before CInt rounds the Single values to whole pixels for the Size.
        Sz.Width = CInt(fZeilenBreite + 0.5)
        Sz.Height = CInt(fDrawPosTop + 0.5)
        Return Sz
    End Function
    Public Function nActivScrollPos(ByRef re As Rectangle) As Integer
        ' re ist largestRect vom Control
        If m_Activ Is Nothing Then Return 0
        Dim top As Integer = CInt(m_Activ.Top)
        Dim bot As Integer = CInt(m_Activ.Top + m_Activ.Height + fZeilenAbstand)
        ' Returns a scroll target 8 above the active item when it lies above the view or its
        ' bottom plus gap lies below it. For example, re.Top 0, re.Height 100 and an item at top
        ' 90 with height 20 give bot 112, so the result is 82. The result is 0 when the item is
        ' visible or there is no active item.
        If re.Top + top < 0 Then Return top - 8
        If bot - (re.Height - re.Top) > 0 Then Return top - 8
        Return 0
    End Function
    Public Overrides Function SherlockItem(ByVal ex As Single, ByVal ey As Single) As vItem
        For Each v As vItem In m_liste
            ' The first item in list order that reports a hit wins, and the list item itself is
            ' returned, not the object its own SherlockItem found.
            If Not v.SherlockItem(ex, ey) Is Nothing Then
                Return v
            End If
        Next
        Return Nothing
    End Function

    Public Sub debugprint()
        If m_liste.Count > 0 Then
            For Each v As vItem In m_liste
            Next
        End If

    End Sub


End Class
