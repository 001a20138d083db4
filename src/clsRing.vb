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
            Dim N As Integer = m_Ring.Count
            Return N
        End Get
    End Property

    Public ReadOnly Property NodePfad() As System.Collections.ArrayList
        Get
            Return m_NodePfad

        End Get
    End Property
    Public Sub initialisieren(ByVal nMaxRange As Integer)
        m_maxRange = nMaxRange
    End Sub

    Dim m_MAXRingElement As Integer
    Dim m_MAXRingSchalen As Integer


    Dim nullHex As clsHex

End Class
