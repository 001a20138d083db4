Imports System
Imports System.Collections.Generic
Imports System.Windows.Forms

''' <summary>
''' Ring node: one hex, links to its six neighbours (Nnode to NWnode), the MP cost of each hexside
''' and the direction of the path through it.
''' </summary>
Public Class clsRingNode
    Public Nnode As clsRingNode, NOnode As clsRingNode, SOnode As clsRingNode, Snode As clsRingNode, SWnode As clsRingNode, NWnode As clsRingNode
    Public nSchale As Integer

    Private AnchorHex As clsHex
    Public Sub Anchor(ByRef h As clsHex)
        AnchorHex = h
    End Sub
    Dim m_MPs As Integer
    Public N_HexsideMPKosten, NO_HexsideMPKosten, SO_HexsideMPKosten, S_HexsideMPKosten, SW_HexsideMPKosten, NW_HexsideMPKosten As Integer

    Public tPfadInRichtung As RichtungType
    ''' <summary>
    ''' Anchors Projekt.nullHex, so Hex is never Nothing; makeHexList skips such nodes.
    ''' </summary>
    Public Sub New()
        Anchor(Projekt.nullHex)
    End Sub
    Public Sub New(ByRef h As clsHex)
        Anchor(h)
    End Sub
    Public ReadOnly Property Hex() As clsHex
        Get
            Return AnchorHex
        End Get
    End Property

    Public Property MPs() As Integer
        Get
            Return m_MPs
        End Get
        Set(ByVal value As Integer)
            m_MPs = value
        End Set
    End Property


End Class
Public Class clsRing

    Dim m_TerrainKostenTabelle As System.Collections.Hashtable
    Dim m_maxRange As Integer, m_maxMPs As Integer, m_nBenötigteTurbos As Integer

    Public m_nRechenSchritte As Integer
    Dim m_Ring As New System.Collections.Generic.List(Of clsRingNode)
    Dim m_NodePfad As New System.Collections.ArrayList

    Dim m_cHexList As New List(Of clsHex)
    Dim m_Range As Integer

    ''' <summary>
    ''' Values above m_maxRange are clamped, e.g. maxRange 5 and value 8 gives 5; lower values,
    ''' negatives included, are stored unchanged.
    ''' </summary>
    Public Property Range() As Integer
        Get
            Return m_Range
        End Get
        Set(ByVal value As Integer)
            If value <= m_maxRange Then
                m_Range = value
            Else
                m_Range = m_maxRange
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds HexList from scratch in ring order, dropping nodes anchored to Projekt.nullHex; a
    ''' hex held by two nodes appears twice.
    ''' </summary>
    Public Sub makeHexList()
        Dim nD As clsRingNode

        m_cHexList.Clear()

        For Each nD In m_Ring
            If nD.Hex IsNot Projekt.nullHex Then

                m_cHexList.Add(nD.Hex)
            End If
        Next nD

    End Sub

    ''' <summary>
    ''' Returns the live list, so callers see it refilled by the next makeHexList.
    ''' </summary>
    Public ReadOnly Property HexList() As System.Collections.Generic.List(Of clsHex)
        Get
            Return m_cHexList
        End Get
    End Property

    Public ReadOnly Property Count() As Integer

        Get
            Return m_Ring.Count
        End Get
    End Property

    Public ReadOnly Property NodePfad() As System.Collections.ArrayList
        Get
            Return m_NodePfad

        End Get
    End Property
    ''' <summary>
    ''' Builds the ring: the centre node (shell 0) and shells 1 to nMaxRange around it, shell by
    ''' shell, each node linked to its six neighbours (Nothing past the last shell). A ring of
    ''' range 2 holds 1 + 6 + 12 = 19 nodes.
    ''' </summary>
    Public Sub initialisieren(ByVal nMaxRange As Integer)
        m_maxRange = nMaxRange
        m_Ring.Clear()

        ' Axial steps of N, NO, SO, S, SW and NW, e.g. NO = N + SO.
        Dim dq() As Integer = {0, 1, 1, 0, -1, -1}
        Dim dr() As Integer = {-1, -1, 0, 1, 1, 0}
        Dim tFeld As New Dictionary(Of Drawing.Point, clsRingNode)
        Dim nD As clsRingNode
        Dim p As Drawing.Point
        Dim nSchale As Integer, nSeite As Integer, i As Integer

        nD = New clsRingNode
        tFeld.Add(p, nD)
        m_Ring.Add(nD)
        ' Each shell starts nSchale steps to the N and goes round along SO, S, SW, NW, N and NO.
        For nSchale = 1 To nMaxRange
            p = New Drawing.Point(dq(0) * nSchale, dr(0) * nSchale)
            For nSeite = 0 To 5
                For i = 1 To nSchale
                    nD = New clsRingNode
                    nD.nSchale = nSchale
                    tFeld.Add(p, nD)
                    m_Ring.Add(nD)
                    p.X += dq((nSeite + 2) Mod 6)
                    p.Y += dr((nSeite + 2) Mod 6)
                Next i
            Next nSeite
        Next nSchale

        For Each kv As KeyValuePair(Of Drawing.Point, clsRingNode) In tFeld
            nD = kv.Value
            tFeld.TryGetValue(New Drawing.Point(kv.Key.X + dq(0), kv.Key.Y + dr(0)), nD.Nnode)
            tFeld.TryGetValue(New Drawing.Point(kv.Key.X + dq(1), kv.Key.Y + dr(1)), nD.NOnode)
            tFeld.TryGetValue(New Drawing.Point(kv.Key.X + dq(2), kv.Key.Y + dr(2)), nD.SOnode)
            tFeld.TryGetValue(New Drawing.Point(kv.Key.X + dq(3), kv.Key.Y + dr(3)), nD.Snode)
            tFeld.TryGetValue(New Drawing.Point(kv.Key.X + dq(4), kv.Key.Y + dr(4)), nD.SWnode)
            tFeld.TryGetValue(New Drawing.Point(kv.Key.X + dq(5), kv.Key.Y + dr(5)), nD.NWnode)
        Next
    End Sub

    ''' <summary>
    ''' Anchors the centre node to h and every node up to Range to the hex reached by walking the
    ''' clsHex neighbours from an inner node; nodes off the map or past Range get Projekt.nullHex.
    ''' </summary>
    Public Sub Anchor(ByRef h As clsHex)
        Dim nD As clsRingNode
        Dim hx As clsHex

        For Each nD In m_Ring
            hx = Projekt.nullHex
            If nD.nSchale = 0 Then
                hx = h
            ElseIf nD.nSchale <= m_Range Then
                ' The node lies opposite the way to its inner neighbour, e.g. N of its Snode.
                If bInnen(nD, nD.Snode) Then hx = nD.Snode.Hex.m_Np
                If hx Is Projekt.nullHex And bInnen(nD, nD.SWnode) Then hx = nD.SWnode.Hex.m_NOp
                If hx Is Projekt.nullHex And bInnen(nD, nD.NWnode) Then hx = nD.NWnode.Hex.m_SOp
                If hx Is Projekt.nullHex And bInnen(nD, nD.Nnode) Then hx = nD.Nnode.Hex.m_Sp
                If hx Is Projekt.nullHex And bInnen(nD, nD.NOnode) Then hx = nD.NOnode.Hex.m_SWp
                If hx Is Projekt.nullHex And bInnen(nD, nD.SOnode) Then hx = nD.SOnode.Hex.m_NWp
            End If
            nD.Anchor(hx)
        Next nD
    End Sub

    ''' <summary>
    ''' True when n is a neighbour of nD one shell further in and stands on a hex of the map.
    ''' m_Ring goes shell by shell, so n is already anchored.
    ''' </summary>
    Private Function bInnen(ByRef nD As clsRingNode, ByRef n As clsRingNode) As Boolean
        If n Is Nothing Then Return False
        Return n.nSchale < nD.nSchale And n.Hex IsNot Projekt.nullHex
    End Function

    Dim m_MAXRingElement As Integer
    Dim m_MAXRingSchalen As Integer


    Dim nullHex As clsHex

End Class
