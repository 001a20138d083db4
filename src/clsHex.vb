' Models one cell of a hex map: its six neighbour links, the terrain object it belongs to, a
' primary and a secondary street and a hexside terrain on each of its six sides, and the outline
' of its corners. Each hex owns lines only for its three southern sides, in slots 0, 1 and 2 for
' SW, S and SO; its N, NO and NW sides are read from the S, SW and SO lines of the neighbours on
' those sides. Setting a street or hexside on a southern side rebuilds that side's line, and the
' new line takes its endpoints from lines already meeting at the same point, so connected pieces
' join without gaps. Corners come first through makeEcken, then init builds lines from them and
' from the neighbours' centres, and the RandomWalk, Verändern, drawing and Sherlock hit-test
' methods then work on those lines. Projekt.nullHex, Projekt.nullStreet and Projekt.nullHexside
' act as empty values and are compared by reference throughout.
Imports System.Runtime.Serialization
<Serializable()> _
Partial Public Class clsHex
    Inherits vItem
#Region "Member"
    Public TerrainPath As clsTerrainPath


    ''' <summary>
    ''' Neighbour references, one per side. Many methods dereference them with no Nothing check, so
    ''' all six must refer to an object, a real hex or Projekt.nullHex, before setters, line
    ''' builders, hit tests or the terrain labelling run. The constructor leaves them Nothing.
    ''' </summary>
    Public m_Np As clsHex = Nothing
    Public m_NOp As clsHex = Nothing
    Public m_SOp As clsHex = Nothing
    Public m_Sp As clsHex = Nothing
    Public m_SWp As clsHex = Nothing
    Public m_NWp As clsHex = Nothing

    ''' <summary>
    ''' Written only by setzeIstRandFeld and read through bIstRandfeld; it holds the result of the
    ''' last call there.
    ''' </summary>
    Private m_bIstRandFeld As Boolean

    ''' <summary>
    ''' Primary street per side. The constructor sets all six to the nullStreet it is given. The N,
    ''' NO and NW values are stored here, but the lines drawn for those sides belong to the
    ''' neighbour on that side.
    ''' </summary>
    Private m_N_Street As clsStreet
    Private m_NO_Street As clsStreet
    Private m_SO_Street As clsStreet
    Private m_S_Street As clsStreet
    Private m_SW_Street As clsStreet
    Private m_NW_Street As clsStreet

    ''' <summary>
    ''' Secondary street layer with the same side layout. It has its own lines in m_Street2Lines,
    ''' and DrawActivStreet shows either this layer or the primary one, chosen by
    ''' ProgrammStreetModus.
    ''' </summary>
    Private m_N_Street2 As clsStreet
    Private m_NO_Street2 As clsStreet
    Private m_SO_Street2 As clsStreet
    Private m_S_Street2 As clsStreet
    Private m_SW_Street2 As clsStreet
    Private m_NW_Street2 As clsStreet

    ''' <summary>
    ''' Hexside terrain per side, initialised to the constructor's nullHexside. Only SW, S and SO
    ''' have lines in this hex; the other three are drawn and hit-tested through the neighbours'
    ''' lines.
    ''' </summary>
    Private m_N_HexSide As clsHexsideTerrain
    Private m_NO_HexSide As clsHexsideTerrain
    Private m_NW_HexSide As clsHexsideTerrain
    Private m_SO_HexSide As clsHexsideTerrain
    Private m_S_HexSide As clsHexsideTerrain
    Private m_SW_HexSide As clsHexsideTerrain

    ''' <summary>
    ''' Centre point, set by makeEcken. Street lines start and end here until a crossing point is
    ''' known from another line carrying the same street.
    ''' </summary>
    Private m_Mitte As PointF
    ''' <summary>
    ''' Six outline points in a fixed walk order: index 0 obenlinks, 1 obenrechts, 2 mitterechts, 3
    ''' untenrechts, 4 untenlinks, 5 mittelinks, matching the private accessors below. istPunktimHex
    ''' and istPunktimDreieck rely on consecutive entries being adjacent corners.
    ''' </summary>
    Private m_EckenArray() As PointF
    Private m_RectangleF As RectangleF
    ''' <summary>
    ''' The four m_X points are the corners of m_RectangleF, the bounding box, not corners of the
    ''' hexagon.
    ''' </summary>
    Private m_Xobenlinks As PointF
    Private m_XobenRechts As PointF
    Private m_XuntenLinks As PointF
    Private m_XuntenRechts As PointF

    ''' <summary>
    ''' Lines this hex owns for its SW, S and SO sides in slots 0, 1 and 2, used with eLineType
    ''' links, mitte and rechts as the index. Hexside lines run along the edge; street lines run
    ''' from this hex's crossing point to the southern neighbour's. A slot can be Nothing after a
    ''' Reset call or after Verändern empties a border slot.
    ''' </summary>
    Private m_HexsideLines() As clsLine
    Private m_StreetLines() As clsLine
    Private m_Street2Lines() As clsLine

    ''' <summary>
    ''' Backing field shared by fid_Terrain and Terrain. innerPolyTerrain and verteilePolyTerrain
    ''' compare it by reference, so two hexes count as the same terrain only when they hold the same
    ''' object.
    ''' </summary>
    Private m_fid_Terrain As vItem
    Private m_fnr_Spalte As Integer
    Private m_fnr_Zeile As Integer
    ''' <summary>
    ''' Read by VerändernStreet: a hex with False gets border hexsides toward null_hex, and
    ''' neighbours with True receive streets from a hex whose nSize is 1.
    ''' </summary>
    Private m_bFreeBool As Boolean
    ''' <summary>
    ''' Set by innerPolyTerrain to tell whether all six neighbours share this hex's terrain object.
    ''' </summary>
    Private m_bInnerBool As Boolean

#End Region

    <OnDeserialized()> _
    Private Sub AfterDeserializing(ByVal context As StreamingContext)

    End Sub
#Region "Tests"

    ''' <summary>
    ''' Prüft, ob eine Einheit von diesem Hex zum anderen Hex gehen kann (Taktisch)
    ''' </summary>
    ''' <param name="h">Der DestHex</param>

    Public Function bReachable(ByRef h As clsHex) As Boolean

        'Hex gleich dann wohl erreichbar
        If Me Is h Then Return True

        Return False
    End Function
    ''' <summary>
    '''  Prüft, ob ein übergebener Hex adjacent ist
    ''' </summary>
    ''' <param name="h">Der Hex zum Testen</param>
    ''' <returns>Flag</returns>
    Public Function Adjacent(ByRef h As clsHex) As Boolean

        'Nord ?
        If m_Np Is h Then Return True
        'N_O ?
        If m_NOp Is h Then Return True
        'S_O ?
        If m_SOp Is h Then Return True
        'S ?
        If m_Sp Is h Then Return True
        'S_W ?
        If m_SWp Is h Then Return True
        'N_W ?
        If m_NWp Is h Then Return True

        'Keine Adjacenz-Bestätigung
        Return False
    End Function
    ''' <summary>
    ''' Recomputes the flag from scratch. It is cleared first and then set when h is the same object
    ''' as any of the six neighbour fields, so a later call with a hex that is not a neighbour
    ''' clears an earlier True.
    ''' </summary>
    Public Sub setzeIstRandFeld(ByRef h As clsHex)
        m_bIstRandFeld = False

        'Nord ?
        If m_Np Is h Then m_bIstRandFeld = True
        'N_O ?
        If m_NOp Is h Then m_bIstRandFeld = True
        'S_O ?
        If m_SOp Is h Then m_bIstRandFeld = True
        'S ?
        If m_Sp Is h Then m_bIstRandFeld = True
        'S_W ?
        If m_SWp Is h Then m_bIstRandFeld = True
        'N_W ?
        If m_NWp Is h Then m_bIstRandFeld = True

    End Sub
    Public ReadOnly Property bIstRandfeld() As Boolean
        Get
            Return m_bIstRandFeld
        End Get
    End Property

    ''' <summary>
    ''' Gibt den Strassentypen für die gegebene Seite des Hex aus
    ''' </summary>
    ''' <param name="Side">Gegebene Richtung der Straße</param>
    ''' <returns>Straßentyp</returns>

    Public Function Street(ByVal Side As HEX_Side) As clsStreet
        '"Nicht-Seiten"
        If Side = HEX_Side.keineSeite Then
            Return Projekt.nullStreet
        ElseIf Me Is Projekt.nullHex Then
            ' Projekt.nullHex answers nullStreet for every side, so a caller can ask a missing
            ' neighbour without a special case.
            Return Projekt.nullStreet
        Else
            ' Each side goes through its property getter, which reads this hex's own field. This
            ' holds for the north sides too; the neighbour's fields are not consulted.
            Select Case Side
                Case HEX_Side.Side_N
                    Return N_Street
                Case HEX_Side.Side_NO
                    Return NO_Street
                Case HEX_Side.Side_SO
                    Return SO_Street
                Case HEX_Side.Side_S
                    Return S_Street
                Case HEX_Side.Side_SW
                    Return SW_Street
                Case HEX_Side.Side_NW
                    Return NW_Street
                ' Any value outside the six named sides falls back to nullStreet.
                Case Else
                    Return Projekt.nullStreet
            End Select
        End If
    End Function

#End Region
#Region "Properties"
#Region "Street"

    'Read/Write Property N_Street 
    Public Property N_Street() As clsStreet
        Get
            Return m_N_Street
        End Get
        Set(ByVal Value As clsStreet)
            ' The write is dropped when the neighbour on this side has nSize 99999999, so m_Np
            ' must already refer to an object. The N, NO and NW setters only store the value and
            ' build no line, since the line for a north side is owned by the neighbour.
            If m_Np.nSize = 99999999 Then Exit Property
            m_N_Street = Value
        End Set
    End Property

    'Read/Write Property NO_Street 
    Public Property NO_Street() As clsStreet
        Get
            Return m_NO_Street
        End Get
        Set(ByVal Value As clsStreet)
            ' Same guard as N_Street, using the NO neighbour; no line is built here either.
            If m_NOp.nSize = 99999999 Then Exit Property
            m_NO_Street = Value
        End Set
    End Property

    'Read/Write Property SO_Street 
    Public Property SO_Street() As clsStreet
        Get
            Return m_SO_Street
        End Get
        Set(ByVal Value As clsStreet)
            ' After the guard passes, MakeStreetLines rebuilds slot 2. The crossing point is
            ' computed while the old line is still in the slot, so a replaced line carrying the
            ' same street hands its start point to the new one.
            If m_SOp.nSize = 99999999 Then Exit Property
            m_SO_Street = Value
            'Linien machen
            MakeStreetLines(Value, RichtungType.SO)
        End Set
    End Property

    'Read/Write Property S_Street 
    Public Property S_Street() As clsStreet
        Get
            Return m_S_Street
        End Get
        Set(ByVal Value As clsStreet)
            ' The guard reads the S neighbour's nSize; on success slot 1 is rebuilt from this
            ' hex's and the S neighbour's crossing points.
            If m_Sp.nSize = 99999999 Then Exit Property
            m_S_Street = Value
            'Linien machen
            MakeStreetLines(Value, RichtungType.S)
        End Set
    End Property


    'Read/Write Property SW_Street 
    Public Property SW_Street() As clsStreet
        Get
            Return m_SW_Street
        End Get
        Set(ByVal Value As clsStreet)
            ' The guard reads the SW neighbour's nSize; on success slot 0 is rebuilt from this
            ' hex's and the SW neighbour's crossing points.
            If m_SWp.nSize = 99999999 Then Exit Property
            m_SW_Street = Value
            'Linien machen
            MakeStreetLines(Value, RichtungType.SW)
        End Set
    End Property


    'Read/Write Property NW_Street 
    Public Property NW_Street() As clsStreet
        Get
            Return m_NW_Street
        End Get
        Set(ByVal Value As clsStreet)
            ' Only stored; the line for the NW side is slot 2 of the NW neighbour.
            If m_NWp.nSize = 99999999 Then Exit Property
            m_NW_Street = Value
        End Set
    End Property

    'Zählen der Straßen eines Hexes
    Public Function CountHexRoads() As Integer
        ' Only SW, S and SO are counted, the three sides whose lines this hex owns. The implicit
        ' return variable starts at 0, so the result is 0 to 3.
        If Not m_SW_Street Is Projekt.nullStreet Then CountHexRoads += 1
        If Not m_S_Street Is Projekt.nullStreet Then CountHexRoads += 1
        If Not m_SO_Street Is Projekt.nullStreet Then CountHexRoads += 1

    End Function

    Public Function CountHexRoads2() As Integer
        ' Same count for the secondary layer, also limited to the three southern sides.
        If Not m_SW_Street2 Is Projekt.nullStreet Then CountHexRoads2 += 1
        If Not m_S_Street2 Is Projekt.nullStreet Then CountHexRoads2 += 1
        If Not m_SO_Street2 Is Projekt.nullStreet Then CountHexRoads2 += 1

    End Function
#End Region
#Region "Street2"

    'Read/Write Property N_Street2 
    Public Property N_Street2() As clsStreet
        Get
            Return m_N_Street2
        End Get
        Set(ByVal Value As clsStreet)
            ' The secondary layer uses the same nSize guard as the primary one. Only the southern
            ' setters build lines, through MakeStreet2Lines.
            If m_Np.nSize = 99999999 Then Exit Property
            m_N_Street2 = Value
        End Set
    End Property

    'Read/Write Property NO_Street2 
    Public Property NO_Street2() As clsStreet
        Get
            Return m_NO_Street2
        End Get
        Set(ByVal Value As clsStreet)
            ' NO neighbour guard; the value is only stored, because the NO line belongs to that
            ' neighbour.
            If m_NOp.nSize = 99999999 Then Exit Property
            m_NO_Street2 = Value
        End Set
    End Property

    'Read/Write Property SO_Street2 
    Public Property SO_Street2() As clsStreet
        Get
            Return m_SO_Street2
        End Get
        Set(ByVal Value As clsStreet)
            ' Rebuilds secondary slot 2 from this hex's and the SO neighbour's secondary crossing
            ' points, found before the slot is overwritten.
            If m_SOp.nSize = 99999999 Then Exit Property
            m_SO_Street2 = Value
            'Linien machen
            MakeStreet2Lines(Value, RichtungType.SO)
        End Set
    End Property


    'Read/Write Property S_Street2 
    Public Property S_Street2() As clsStreet
        Get
            Return m_S_Street2
        End Get
        Set(ByVal Value As clsStreet)
            ' Rebuilds secondary slot 1 toward the S neighbour once the guard passes.
            If m_Sp.nSize = 99999999 Then Exit Property
            m_S_Street2 = Value
            'Linien machen
            MakeStreet2Lines(Value, RichtungType.S)
        End Set
    End Property


    'Read/Write Property SW_Street2 
    Public Property SW_Street2() As clsStreet
        Get
            Return m_SW_Street2
        End Get
        Set(ByVal Value As clsStreet)
            ' Rebuilds secondary slot 0 toward the SW neighbour once the guard passes.
            If m_SWp.nSize = 99999999 Then Exit Property
            m_SW_Street2 = Value
            'Linien machen
            MakeStreet2Lines(Value, RichtungType.SW)
        End Set
    End Property


    'Read/Write Property NW_Street2 
    Public Property NW_Street2() As clsStreet
        Get
            Return m_NW_Street2
        End Get
        Set(ByVal Value As clsStreet)
            If m_NWp.nSize = 99999999 Then Exit Property
            m_NW_Street2 = Value
        End Set
    End Property


    ''' <summary>
    ''' Gibt den Strassentypen für die gegebene Seite des Hex aus
    ''' </summary>
    ''' <param name="Side">Gegebene Richtung der Straße</param>
    ''' <returns>Straßentyp</returns>

    Public Function Street2(ByVal Side As HEX_Side) As clsStreet
        '"Nicht-Seiten"
        If Side = HEX_Side.keineSeite Then
            Return Projekt.nullStreet
        ElseIf Me Is Projekt.nullHex Then
            ' As in Street, the null hex reports nullStreet for every side of the secondary layer.
            Return Projekt.nullStreet
        Else
            ' Reads go through the secondary properties and this hex's own fields, including the
            ' north sides.
            Select Case Side
                Case HEX_Side.Side_N
                    Return N_Street2
                Case HEX_Side.Side_NO
                    Return NO_Street2
                Case HEX_Side.Side_SO
                    Return SO_Street2
                Case HEX_Side.Side_S
                    Return S_Street2
                Case HEX_Side.Side_SW
                    Return SW_Street2
                Case HEX_Side.Side_NW
                    Return NW_Street2
                Case Else
                    Return Projekt.nullStreet
            End Select
        End If
    End Function

#End Region

#Region "Hexside"


    'Read/Write Property N_HexSide 
    Public Property N_HexSide() As clsHexsideTerrain
        Get
            Return m_N_HexSide
        End Get
        Set(ByVal Value As clsHexsideTerrain)
            ' Writes to Projekt.nullHex are ignored, so that shared object never gains a hexside.
            ' Unlike the street setters, no neighbour's nSize is checked here.
            If Me Is Projekt.nullHex Then Exit Property

            m_N_HexSide = Value
        End Set
    End Property


    'Read/Write Property NO_HexSide 
    Public Property NO_HexSide() As clsHexsideTerrain
        Get
            Return m_NO_HexSide
        End Get
        Set(ByVal Value As clsHexsideTerrain)
            If Me Is Projekt.nullHex Then Exit Property

            m_NO_HexSide = Value
        End Set
    End Property


    'Read/Write Property NW_HexSide 
    Public Property NW_HexSide() As clsHexsideTerrain
        Get
            Return m_NW_HexSide
        End Get
        Set(ByVal Value As clsHexsideTerrain)
            If Me Is Projekt.nullHex Then Exit Property

            m_NW_HexSide = Value
        End Set
    End Property

    'Read/Write Property SO_HexSide 
    Public Property SO_HexSide() As clsHexsideTerrain
        Get
            Return m_SO_HexSide
        End Get
        Set(ByVal Value As clsHexsideTerrain)
            ' Both endpoints of the new SO line come from HexSpinePunkt, so a line with the same
            ' hexside object already ending at either corner fixes that end.
            If Me Is Projekt.nullHex Then Exit Property

            m_SO_HexSide = Value
            'Linien machen
            MakeHexsideLines(Value, RichtungType.SO)

        End Set
    End Property

    'Read/Write Property S_HexSide 
    Public Property S_HexSide() As clsHexsideTerrain
        Get
            Return m_S_HexSide
        End Get
        Set(ByVal Value As clsHexsideTerrain)
            ' Rebuilds slot 1 between Spine_Ost and Spine_West.
            If Me Is Projekt.nullHex Then Exit Property
            m_S_HexSide = Value
            'Linien machen
            MakeHexsideLines(Value, RichtungType.S)
        End Set
    End Property

    'Read/Write Property SW_HexSide 
    Public Property SW_HexSide() As clsHexsideTerrain
        Get
            Return m_SW_HexSide
        End Get
        Set(ByVal Value As clsHexsideTerrain)
            ' Rebuilds slot 0 between Spine_Süd_Rechts and Spine_Ost.
            If Me Is Projekt.nullHex Then Exit Property
            m_SW_HexSide = Value
            'Linien machen
            MakeHexsideLines(Value, RichtungType.SW)
        End Set
    End Property
    Public Function CountHexSites() As Integer
        ' Counts SW, S and SO only, comparing with Projekt.nullHexside by reference, for a result
        ' from 0 to 3.
        If Not m_SW_HexSide Is Projekt.nullHexside Then CountHexSites += 1
        If Not m_S_HexSide Is Projekt.nullHexside Then CountHexSites += 1
        If Not m_SO_HexSide Is Projekt.nullHexside Then CountHexSites += 1

    End Function


    ''' <summary>
    ''' Gibt den Hexseite für die gegebene Seite des Hex aus
    ''' </summary>
    ''' <param name="Side">Gegebene Richtung der Strassenseite</param>
    ''' <returns>Hexseitentyp</returns>
    Public Function Hexseite(ByVal Side As HEX_Side) As clsHexsideTerrain
        '"Nicht-Seiten"
        If Side = HEX_Side.keineSeite Then
            Return Projekt.nullHexside
        ElseIf Me Is Projekt.nullHex Then
            ' The null hex reports nullHexside on every side.
            Return Projekt.nullHexside
        Else
            ' Each side is read from this hex's own property. The north-side lines live in
            ' neighbours, but the terrain values are stored here.
            Select Case Side
                Case HEX_Side.Side_N
                    Return N_HexSide
                Case HEX_Side.Side_NO
                    Return NO_HexSide
                Case HEX_Side.Side_SO
                    Return SO_HexSide
                Case HEX_Side.Side_S
                    Return S_HexSide
                Case HEX_Side.Side_SW
                    Return SW_HexSide
                Case HEX_Side.Side_NW
                    Return NW_HexSide

                ' Values outside the six sides fall back to nullHexside.
                Case Else
                    Return Projekt.nullHexside
            End Select
        End If
    End Function
#End Region
#Region "Punkte"

    ''' <summary>
    ''' Returns the array itself, not a copy, so writes through it change this hex's outline.
    ''' </summary>
    Public ReadOnly Property EckenArray() As PointF()
        Get
            Return m_EckenArray
        End Get

    End Property
    ''' <summary>
    ''' Private accessors for slots 0 to 5 of m_EckenArray. They read the array on each call, so
    ''' they always reflect the last makeEcken.
    ''' </summary>
    Private ReadOnly Property m_obenLinks() As PointF
        Get
            Return m_EckenArray(0)
        End Get
    End Property
    Private ReadOnly Property m_obenrechts() As PointF
        Get
            Return m_EckenArray(1)
        End Get
    End Property
    Private ReadOnly Property m_mitterechts() As PointF
        Get
            Return m_EckenArray(2)
        End Get
    End Property
    Private ReadOnly Property m_untenrechts() As PointF
        Get
            Return m_EckenArray(3)
        End Get
    End Property
    Private ReadOnly Property m_untenlinks() As PointF
        Get
            Return m_EckenArray(4)
        End Get
    End Property

    Private ReadOnly Property m_mittelinks() As PointF
        Get
            Return m_EckenArray(5)
        End Get
    End Property

    Public ReadOnly Property Mitte() As PointF
        Get
            Return m_Mitte
        End Get
    End Property
    Public ReadOnly Property Xobenlinks() As PointF
        Get
            Return m_Xobenlinks
        End Get
    End Property
    Public ReadOnly Property XobenRechts() As PointF
        Get
            Return m_XobenRechts
        End Get
    End Property
    Public ReadOnly Property XuntenLinks() As PointF
        Get
            Return m_XuntenLinks
        End Get
    End Property
    Public ReadOnly Property XuntenRechts() As PointF
        Get
            Return m_XuntenRechts
        End Get
    End Property

    Public ReadOnly Property RectangleF() As RectangleF
        Get
            Return m_RectangleF
        End Get
    End Property
    ''' <summary>
    ''' Places the hex: the corners of e shifted by (x, y), the centre between the middle corners,
    ''' and the bounding box from mittelinks to mitterechts and from top to bottom.
    ''' </summary>
    Friend Sub makeEcken(ByVal x As Single, ByVal y As Single, ByRef e As Hexecken)
        ' Example: template corners obenlinks (10,0), obenrechts (30,0), mitterechts (40,17),
        ' untenrechts (30,34), untenlinks (10,34), mittelinks (0,17) with x = 100 and y = 50
        ' become (110,50), (130,50), (140,67), (130,84), (110,84) and (100,67).
        m_EckenArray(0) = New PointF(e.obenlinks.X + x, e.obenlinks.Y + y)
        m_EckenArray(1) = New PointF(e.obenrechts.X + x, e.obenrechts.Y + y)
        m_EckenArray(2) = New PointF(e.mitterechts.X + x, e.mitterechts.Y + y)
        m_EckenArray(3) = New PointF(e.untenRechts.X + x, e.untenRechts.Y + y)
        m_EckenArray(4) = New PointF(e.untenlinks.X + x, e.untenlinks.Y + y)
        m_EckenArray(5) = New PointF(e.mittelinks.X + x, e.mittelinks.Y + y)
        ' All six corners must be written before this line, since the accessors read them. With
        ' the example, Mitte = ((100 + 140) / 2, 67) = (120, 67); its Y comes from mittelinks
        ' alone.
        m_Mitte = New PointF((m_mittelinks.X + m_mitterechts.X) / 2, m_mittelinks.Y)
        ' With the example this is RectangleF(100, 50, 40, 34): width 140 - 100, height 84 - 50.
        m_RectangleF = New RectangleF(m_mittelinks.X, m_obenLinks.Y, m_mitterechts.X - m_mittelinks.X, m_untenlinks.Y - m_obenLinks.Y)
        ' The four box corners with the example are (100,50), (140,50), (100,84) and (140,84).
        m_Xobenlinks = New PointF(m_RectangleF.Left, m_RectangleF.Top)
        m_XobenRechts = New PointF(m_RectangleF.Right, m_RectangleF.Top)
        m_XuntenLinks = New PointF(m_RectangleF.Left, m_RectangleF.Bottom)
        m_XuntenRechts = New PointF(m_RectangleF.Right, m_RectangleF.Bottom)
    End Sub
    'Find Kreutzungspunkt
    Public Function KreutzungsPunkt(ByRef stra As clsStreet) As PointF

        ' Own lines start at this hex, so their first point is the crossing. Slot 2 is tried
        ' before 1 and 0, and the first line carrying stra wins. The comparison is by reference.
        If Not m_StreetLines(2) Is Nothing Then
            If m_StreetLines(2).oStreet Is stra Then Return m_StreetLines(2).pFirstPoint
        End If
        If Not m_StreetLines(1) Is Nothing Then
            If m_StreetLines(1).oStreet Is stra Then Return m_StreetLines(1).pFirstPoint
        End If
        If Not m_StreetLines(0) Is Nothing Then
            If m_StreetLines(0).oStreet Is stra Then Return m_StreetLines(0).pFirstPoint
        End If

        ' Lines of the northern neighbours that lead into this hex end here, so their last point
        ' is the crossing: slot 2 of NWp (its SO line), slot 1 of Np (its S line) and slot 0 of
        ' NOp (its SW line).
        If Not m_NWp.m_StreetLines(2) Is Nothing Then
            If m_NWp.m_StreetLines(2).oStreet Is stra Then Return m_NWp.m_StreetLines(2).pLastPoint
        End If

        ' Example: if Np's S line carries stra and ends at (123,70) after a random walk, a new SO
        ' line for stra in this hex starts at (123,70) rather than at the centre.
        If Not m_Np.m_StreetLines(1) Is Nothing Then
            If m_Np.m_StreetLines(1).oStreet Is stra Then Return m_Np.m_StreetLines(1).pLastPoint
        End If

        If Not m_NOp.m_StreetLines(0) Is Nothing Then
            If m_NOp.m_StreetLines(0).oStreet Is stra Then Return m_NOp.m_StreetLines(0).pLastPoint
        End If
        ' If no line carries stra yet, a new line starts at the hex centre.
        Return m_Mitte

    End Function
    'Find Kreutzungspunkt2
    Public Function Kreutzungs2Punkt(ByRef stra As clsStreet) As PointF

        ' Same search as KreutzungsPunkt over the secondary lines. Own slots 2, 1, 0 give their
        ' first point, then NWp slot 2, Np slot 1 and NOp slot 0 give their last point, and the
        ' centre is the fallback.
        If Not m_Street2Lines(2) Is Nothing Then
            If m_Street2Lines(2).oStreet Is stra Then Return m_Street2Lines(2).pFirstPoint
        End If
        If Not m_Street2Lines(1) Is Nothing Then
            If m_Street2Lines(1).oStreet Is stra Then Return m_Street2Lines(1).pFirstPoint
        End If
        If Not m_Street2Lines(0) Is Nothing Then
            If m_Street2Lines(0).oStreet Is stra Then Return m_Street2Lines(0).pFirstPoint
        End If

        ' Neighbours' secondary lines that end in this hex; the neighbour fields must not be
        ' Nothing.
        If Not m_NWp.m_Street2Lines(2) Is Nothing Then
            If m_NWp.m_Street2Lines(2).oStreet Is stra Then Return m_NWp.m_Street2Lines(2).pLastPoint
        End If

        If Not m_Np.m_Street2Lines(1) Is Nothing Then
            If m_Np.m_Street2Lines(1).oStreet Is stra Then Return m_Np.m_Street2Lines(1).pLastPoint
        End If

        If Not m_NOp.m_Street2Lines(0) Is Nothing Then
            If m_NOp.m_Street2Lines(0).oStreet Is stra Then Return m_NOp.m_Street2Lines(0).pLastPoint
        End If
        ' No secondary line carries stra yet, so a new line starts at the centre.
        Return m_Mitte

    End Function

    ''' <summary>
    ''' Erzeugt die Hexseitenlinien des Hexes und setzt Endpunkte
    ''' </summary>
    Private Sub MakeHexsideLines(ByRef ter As clsHexsideTerrain, ByVal richtung As RichtungType)

        ' SW runs from Spine_Süd_Rechts to Spine_Ost, S from Spine_Ost to Spine_West, and SO from
        ' Spine_West to Spine_Süd_Links. Consecutive lines therefore share a spine, and
        ' HexSpinePunkt can give both the same point. Other RichtungType values leave the slots
        ' unchanged.
        Select Case richtung
            Case RichtungType.SW
                m_HexsideLines(0) = New clsLine(Me, eLineType.links, HexSpinePunkt(ter, HEX_Spine.Spine_Süd_Rechts), HexSpinePunkt(ter, HEX_Spine.Spine_Ost), ter)

            Case RichtungType.S
                m_HexsideLines(1) = New clsLine(Me, eLineType.mitte, HexSpinePunkt(ter, HEX_Spine.Spine_Ost), HexSpinePunkt(ter, HEX_Spine.Spine_West), ter)

            Case RichtungType.SO
                m_HexsideLines(2) = New clsLine(Me, eLineType.rechts, HexSpinePunkt(ter, HEX_Spine.Spine_West), HexSpinePunkt(ter, HEX_Spine.Spine_Süd_Links), ter)

        End Select
    End Sub
    'SpinenPunkte Ausgeben
    Public Function HexSpinePunkt(ByRef ter As clsHexsideTerrain, ByVal spine As HEX_Spine) As PointF

        ' A line carrying the same ter object that already has an endpoint at this spine is
        ' searched for, in this hex or in the neighbour sharing that corner. Its endpoint is
        ' returned so that a hexside run keeps meeting at shifted points; the plain corner is used
        ' only when no such line exists.
        Select Case spine
            Case HEX_Spine.Spine_Süd_Rechts

                'HexsideLine von NWp
                If m_NWp.m_HexsideLines(1) IsNot Nothing Then
                    If m_NWp.m_HexsideLines(1).oHexside Is ter Then Return m_NWp.m_HexsideLines(1).pLastPoint
                End If

                If m_NWp.m_HexsideLines(2) IsNot Nothing Then
                    If m_NWp.m_HexsideLines(2).oHexside Is ter Then Return m_NWp.m_HexsideLines(2).pFirstPoint
                End If

                'HexsideLine von diesem Hex
                If Not m_HexsideLines(0) Is Nothing Then
                    If m_HexsideLines(0).oHexside Is ter Then Return m_HexsideLines(0).pFirstPoint
                End If


            Case HEX_Spine.Spine_Ost

                'HexsideLine von SWp
                If m_SWp.m_HexsideLines(2) IsNot Nothing Then
                    If m_SWp.m_HexsideLines(2).oHexside Is ter Then Return m_SWp.m_HexsideLines(2).pLastPoint
                End If

                'HexsideLine von diesem Hex
                If m_HexsideLines(1) IsNot Nothing Then
                    If m_HexsideLines(1).oHexside Is ter Then Return m_HexsideLines(1).pFirstPoint
                End If

                If Not m_HexsideLines(0) Is Nothing Then
                    If m_HexsideLines(0).oHexside Is ter Then Return m_HexsideLines(0).pLastPoint
                End If

            Case HEX_Spine.Spine_West

                'HexsideLine von SOp
                If m_SOp.m_HexsideLines(0) IsNot Nothing Then
                    If m_SOp.m_HexsideLines(0).oHexside Is ter Then Return m_SOp.m_HexsideLines(0).pFirstPoint
                End If

                'HexsideLine von diesem Hex
                If m_HexsideLines(1) IsNot Nothing Then
                    If m_HexsideLines(1).oHexside Is ter Then Return m_HexsideLines(1).pLastPoint
                End If

                If Not m_HexsideLines(2) Is Nothing Then
                    If m_HexsideLines(2).oHexside Is ter Then Return m_HexsideLines(2).pFirstPoint
                End If

            Case HEX_Spine.Spine_Süd_Links

                'HexsideLine von NOp
                If m_NOp.m_HexsideLines(1) IsNot Nothing Then
                    If m_NOp.m_HexsideLines(1).oHexside Is ter Then Return m_NOp.m_HexsideLines(1).pFirstPoint
                End If

                If m_NOp.m_HexsideLines(0) IsNot Nothing Then
                    If m_NOp.m_HexsideLines(0).oHexside Is ter Then Return m_NOp.m_HexsideLines(0).pLastPoint
                End If

                'HexsideLine von diesem Hex
                If m_HexsideLines(2) IsNot Nothing Then
                    If m_HexsideLines(2).oHexside Is ter Then Return m_HexsideLines(2).pLastPoint
                End If
        End Select

        ' No line matched, so the plain corner is used. Spine_Ost gives untenlinks,
        ' Spine_Süd_Rechts gives mittelinks, Spine_Süd_Links gives mitterechts and Spine_West
        ' gives untenrechts, so SW spans mittelinks to untenlinks, S spans untenlinks to
        ' untenrechts, and SO spans untenrechts to mitterechts.
        Select Case spine
            Case HEX_Spine.Spine_Ost
                Return EckenArray(HEX_Ecke.untenlinks)
            Case HEX_Spine.Spine_Süd_Rechts
                Return EckenArray(HEX_Ecke.mittelinks)
            Case HEX_Spine.Spine_Süd_Links
                Return EckenArray(HEX_Ecke.mitterechts)
            Case HEX_Spine.Spine_West
                Return EckenArray(HEX_Ecke.untenrechts)

        End Select

    End Function
    Default Public ReadOnly Property HexsideLines(ByVal i As eLineType) As clsLine
        Get
            ' eLineType links, mitte and rechts index slots 0, 1 and 2. Because the property is
            ' Default, a hex indexed directly with an eLineType returns the line in that slot.
            Return m_HexsideLines(i)
        End Get
    End Property
    Default Public ReadOnly Property HexsideLines(ByVal HexSeite As HEX_Side) As clsLine
        Get
            'Link
            Select Case HexSeite
                Case HEX_Side.keineSeite
                    Return Nothing
                Case HEX_Side.Side_SW
                    Return m_HexsideLines(0)
                Case HEX_Side.Side_S
                    Return m_HexsideLines(1)
                Case HEX_Side.Side_SO
                    Return m_HexsideLines(2)

                Case HEX_Side.Side_N
                    Return m_Np.HexsideLines(eLineType.mitte)
                Case HEX_Side.Side_NO
                    Return m_NOp.HexsideLines(eLineType.links)
                Case HEX_Side.Side_NW
                    Return m_NWp.HexsideLines(eLineType.rechts)

            End Select

        End Get
    End Property

    'Alle Linien eines Hexes reseten
    Public Sub ResetHexsides(ByVal LineType As eLineType, ByRef HexSide As clsHexsideTerrain, ByVal bOnLöschen As Boolean)

        ' While bOnLöschen is True the line is kept.
        If bOnLöschen = True Then Exit Sub

        ' Only the line is cleared; the stored hexside fields keep their values. A setter or init
        ' must therefore rebuild the line before it is walked, drawn or hit-tested.
        m_HexsideLines(LineType) = Nothing
        Return

    End Sub

    Public Sub RandomWalkHexsides(ByVal LineType As eLineType, ByRef HexSide As clsHexsideTerrain, ByVal bOnLöschen As Boolean)

        ' Nothing happens while deleting or on the null hex. The line in slot LineType must exist,
        ' because every walk below calls it without a check.
        If bOnLöschen = True Or Me Is Projekt.nullHex Then Return
        ShiftPoint.X = 0
        ShiftPoint.Y = 0
        ' Local Variables ********************************************************

        Dim Richtung As RichtungShift

        Dim Öl As TerEqui      'Öl = Ober links
        Dim Ur As TerEqui      'Ur = Untereechts
        Dim Ül As TerEqui      'Ül = Unter links
        Dim U As TerEqui      'U = URND
        Dim O As TerEqui      'O = ORND

        ' O, U, Ül, Ur and Öl compare this hex's nOrder with the NW, SW, S, SO and NO neighbours,
        ' in that order. The pair of values at each end of a line picks the shift direction for
        ' that end.
        If Me.Terrain.nOrder <> m_NWp.Terrain.nOrder Then
            ' CInt(True) is -1 in VB, so the result is -1 + 2 = 1 when this hex's nOrder is lower
            ' and 0 + 2 = 2 when it is higher. Equal orders skip the assignment and leave the
            ' default 0. Example: nOrder 3 here and 5 at NWp gives O = 1.
            O = CType(CInt(Me.Terrain.nOrder < m_NWp.Terrain.nOrder) + 2, TerEqui)
        End If

        If Me.Terrain.nOrder <> m_SWp.Terrain.nOrder Then
            U = CType(CInt(Me.Terrain.nOrder < m_SWp.Terrain.nOrder) + 2, TerEqui)
        End If

        If Me.Terrain.nOrder <> m_Sp.Terrain.nOrder Then
            Ül = CType(CInt(Me.Terrain.nOrder < m_Sp.Terrain.nOrder) + 2, TerEqui)
        End If

        If Me.Terrain.nOrder <> m_SOp.Terrain.nOrder Then
            Ur = CType(CInt(Me.Terrain.nOrder < m_SOp.Terrain.nOrder) + 2, TerEqui)
        End If


        If Me.Terrain.nOrder <> m_NOp.Terrain.nOrder Then
            Öl = CType(CInt(Me.Terrain.nOrder < m_NOp.Terrain.nOrder) + 2, TerEqui)
        End If

        '*************************************************************************
        Richtung = RichtungShift.ohneRichtung
        ' Start point. It is only jittered when neither of the other two sides meeting at that
        ' corner carries the same HexSide. Where the feature continues, the shared point stays
        ' fixed so the joined lines keep meeting. Pairs not listed leave Richtung at ohneRichtung.
        Select Case LineType
            ' The links line starts at the corner it shares with this hex's NW side and NWp's S
            ' side, and that corner's shift is judged from the NW and SW comparisons O and U.
            Case eLineType.links

                'Nächste Hexseite = richige Richtung?
                'FALL nicht --> Keine Randomisierung nach links!
                If m_NWp.S_HexSide IsNot HexSide And NW_HexSide IsNot HexSide Then


                    ' Six pairs pick a direction. The other three pairs, including both equal,
                    ' leave ohneRichtung, which is still passed to RandomWalkHexSide.
                    If O = TerEqui.kleiner And U = TerEqui.kleiner Then Richtung = RichtungShift.O
                    If O = TerEqui.größer And U = TerEqui.gleiches Then Richtung = RichtungShift.NW

                    If O = TerEqui.gleiches And U = TerEqui.größer Then Richtung = RichtungShift.SW

                    If O = TerEqui.kleiner And U = TerEqui.gleiches Then Richtung = RichtungShift.SO

                    If O = TerEqui.größer And U = TerEqui.größer Then Richtung = RichtungShift.W

                    If O = TerEqui.gleiches And U = TerEqui.kleiner Then Richtung = RichtungShift.NO

                    'Randomisierung nach links auslösen
                    m_HexsideLines(LineType).RandomWalkHexSide(HexSide, ePunktType._start, Richtung)

                End If


            ' mitte starts at the corner shared with this hex's SW side and SWp's SO side, judged
            ' by U and Ül. The table is the same as the one for the links end below, so both lines
            ' move that shared corner the same way.
            Case eLineType.mitte

                If Not SW_HexSide Is HexSide And Not m_SWp.SO_HexSide Is HexSide Then


                    If U = TerEqui.kleiner And Ül = TerEqui.kleiner Then Richtung = RichtungShift.NO

                    If U = TerEqui.größer And Ül = TerEqui.gleiches Then Richtung = RichtungShift.W

                    If U = TerEqui.gleiches And Ül = TerEqui.größer Then Richtung = RichtungShift.SO

                    If U = TerEqui.größer And Ül = TerEqui.größer Then Richtung = RichtungShift.SW

                    If U = TerEqui.gleiches And Ül = TerEqui.kleiner Then Richtung = RichtungShift.NW

                    If U = TerEqui.kleiner And Ül = TerEqui.gleiches Then Richtung = RichtungShift.O


                    m_HexsideLines(LineType).RandomWalkHexSide(HexSide, ePunktType._start, Richtung)

                End If


            ' rechts starts at the corner shared with the S side and SOp's SW side, judged by Ül
            ' and Ur. Its table matches the mitte end below for the same reason.
            Case eLineType.rechts

                If Not S_HexSide Is HexSide And Not m_SOp.SW_HexSide Is HexSide Then


                    If Ül = TerEqui.kleiner And Ur = TerEqui.kleiner Then Richtung = RichtungShift.NW

                    If Ül = TerEqui.gleiches And Ur = TerEqui.größer Then Richtung = RichtungShift.O

                    If Ül = TerEqui.größer And Ur = TerEqui.gleiches Then Richtung = RichtungShift.SW

                    If Ül = TerEqui.größer And Ur = TerEqui.größer Then Richtung = RichtungShift.SO

                    If Ül = TerEqui.gleiches And Ur = TerEqui.kleiner Then Richtung = RichtungShift.W

                    If Ül = TerEqui.kleiner And Ur = TerEqui.gleiches Then Richtung = RichtungShift.NO


                    m_HexsideLines(LineType).RandomWalkHexSide(HexSide, ePunktType._start, Richtung)

                End If

        End Select
        '*************************************************************************
        ' End Richtung von start
        Richtung = RichtungShift.ohneRichtung
        Select Case LineType
            ' links ends at the corner shared with the S side and SWp's SO side, so it is left
            ' fixed whenever either of those carries the same hexside.
            Case eLineType.links


                If Not S_HexSide Is HexSide And Not m_SWp.SO_HexSide Is HexSide Then

                    If U = TerEqui.kleiner And Ül = TerEqui.kleiner Then Richtung = RichtungShift.NO

                    If U = TerEqui.größer And Ül = TerEqui.gleiches Then Richtung = RichtungShift.W

                    If U = TerEqui.gleiches And Ül = TerEqui.größer Then Richtung = RichtungShift.SO

                    If U = TerEqui.größer And Ül = TerEqui.größer Then Richtung = RichtungShift.SW

                    If U = TerEqui.gleiches And Ül = TerEqui.kleiner Then Richtung = RichtungShift.NW

                    If U = TerEqui.kleiner And Ül = TerEqui.gleiches Then Richtung = RichtungShift.O


                    m_HexsideLines(LineType).RandomWalkHexSide(HexSide, ePunktType._end, Richtung)

                End If


            ' mitte ends at the corner shared with the SO side and SOp's SW side.
            Case eLineType.mitte

                If Not SO_HexSide Is HexSide And Not m_SOp.SW_HexSide Is HexSide Then


                    If Ül = TerEqui.kleiner And Ur = TerEqui.kleiner Then Richtung = RichtungShift.NW

                    If Ül = TerEqui.gleiches And Ur = TerEqui.größer Then Richtung = RichtungShift.O

                    If Ül = TerEqui.größer And Ur = TerEqui.gleiches Then Richtung = RichtungShift.SW

                    If Ül = TerEqui.größer And Ur = TerEqui.größer Then Richtung = RichtungShift.SO

                    If Ül = TerEqui.gleiches And Ur = TerEqui.kleiner Then Richtung = RichtungShift.W

                    If Ül = TerEqui.kleiner And Ur = TerEqui.gleiches Then Richtung = RichtungShift.NO


                    m_HexsideLines(LineType).RandomWalkHexSide(HexSide, ePunktType._end, Richtung)

                End If


            ' rechts ends at the corner shared with the NO side and SOp's N side, judged by the NO
            ' comparison Öl and the SO comparison Ur.
            Case eLineType.rechts

                If Not NO_HexSide Is HexSide And Not m_SOp.N_HexSide Is HexSide Then

                    If Öl = TerEqui.größer And Ur = TerEqui.gleiches Then Richtung = RichtungShift.NO

                    If Öl = TerEqui.kleiner And Ur = TerEqui.kleiner Then Richtung = RichtungShift.W

                    If Öl = TerEqui.gleiches And Ur = TerEqui.größer Then Richtung = RichtungShift.SO

                    If Öl = TerEqui.größer And Ur = TerEqui.größer Then Richtung = RichtungShift.O

                    If Öl = TerEqui.gleiches And Ur = TerEqui.kleiner Then Richtung = RichtungShift.NW

                    If Öl = TerEqui.kleiner And Ur = TerEqui.gleiches Then Richtung = RichtungShift.SW

                    m_HexsideLines(LineType).RandomWalkHexSide(HexSide, ePunktType._end, Richtung)

                End If
        End Select


        ' Both end walks come first, then makeStraitLine, then a walk over the whole line with
        ' ePunktType._ohne and no direction, so the final walk works from the updated ends.
        m_HexsideLines(LineType).makeStraitLine()

        ' Komplette Randomisierung
        Richtung = RichtungShift.ohneRichtung
        m_HexsideLines(LineType).RandomWalkHexSide(HexSide, ePunktType._ohne, Richtung)


        Return


    End Sub

    Public ReadOnly Property StreetLines(ByVal i As eLineType) As clsLine
        Get
            ' Indexed by eLineType like HexsideLines; slots can be Nothing.
            Return m_StreetLines(i)
        End Get
    End Property
    Public ReadOnly Property Street2Lines(ByVal i As eLineType) As clsLine
        Get
            Return m_Street2Lines(i)
        End Get
    End Property
    ''' <summary>
    ''' Same side-to-owner mapping as HexsideLines(HEX_Side), applied to primary street lines: north
    ''' sides read the neighbour's slot, and keineSeite or an unmatched value gives Nothing.
    ''' </summary>
    Public ReadOnly Property StreetLines(ByVal HexSeite As HEX_Side) As clsLine
        Get
            'Link
            Select Case HexSeite
                Case HEX_Side.keineSeite
                    Return Nothing
                Case HEX_Side.Side_SW
                    Return m_StreetLines(0)
                Case HEX_Side.Side_S
                    Return m_StreetLines(1)
                Case HEX_Side.Side_SO
                    Return m_StreetLines(2)

                Case HEX_Side.Side_N
                    Return m_Np.m_StreetLines(1)
                Case HEX_Side.Side_NO
                    Return m_NOp.m_StreetLines(0)
                Case HEX_Side.Side_NW
                    Return m_NWp.m_StreetLines(2)

            End Select

        End Get
    End Property
    ''' <summary>
    ''' Same mapping over the secondary street lines.
    ''' </summary>
    Public ReadOnly Property Street2Lines(ByVal HexSeite As HEX_Side) As clsLine
        Get
            'Link
            Select Case HexSeite
                Case HEX_Side.keineSeite
                    Return Nothing
                Case HEX_Side.Side_SW
                    Return m_Street2Lines(0)
                Case HEX_Side.Side_S
                    Return m_Street2Lines(1)
                Case HEX_Side.Side_SO
                    Return m_Street2Lines(2)

                Case HEX_Side.Side_N
                    Return m_Np.m_Street2Lines(1)
                Case HEX_Side.Side_NO
                    Return m_NOp.m_Street2Lines(0)
                Case HEX_Side.Side_NW
                    Return m_NWp.m_Street2Lines(2)

            End Select

        End Get
    End Property
    ''' <summary>
    ''' Erzeugt die Strassenlinien des Hexes und setzt Endpunkte
    ''' </summary>
    Public Sub MakeStreetLines(ByRef Street As clsStreet, ByVal richtung As RichtungType)

        ' The start is this hex's crossing point for Street and the end is the neighbour's. Both
        ' are computed before the slot is overwritten. Example: if Np's S line for Street ends at
        ' (123,70), a new SO line runs from there to SOp's crossing point, or to SOp's centre when
        ' SOp has no line for Street yet.
        Select Case richtung
            Case RichtungType.SW
                m_StreetLines(0) = New clsLine(Me, eLineType.links, KreutzungsPunkt(Street), m_SWp.KreutzungsPunkt(Street), Street)
            Case RichtungType.S
                m_StreetLines(1) = New clsLine(Me, eLineType.mitte, KreutzungsPunkt(Street), m_Sp.KreutzungsPunkt(Street), Street)
            Case RichtungType.SO
                m_StreetLines(2) = New clsLine(Me, eLineType.rechts, KreutzungsPunkt(Street), m_SOp.KreutzungsPunkt(Street), Street)

        End Select
    End Sub
    ''' <summary>
    ''' Same construction for the secondary layer, using Kreutzungs2Punkt on this hex and on the
    ''' neighbour.
    ''' </summary>
    Public Sub MakeStreet2Lines(ByRef Street As clsStreet, ByVal richtung As RichtungType)

        Select Case richtung
            Case RichtungType.SW
                m_Street2Lines(0) = New clsLine(Me, eLineType.links, Kreutzungs2Punkt(Street), m_SWp.Kreutzungs2Punkt(Street), Street)
            Case RichtungType.S
                m_Street2Lines(1) = New clsLine(Me, eLineType.mitte, Kreutzungs2Punkt(Street), m_Sp.Kreutzungs2Punkt(Street), Street)
            Case RichtungType.SO
                m_Street2Lines(2) = New clsLine(Me, eLineType.rechts, Kreutzungs2Punkt(Street), m_SOp.Kreutzungs2Punkt(Street), Street)

        End Select
    End Sub


    Public Sub ResetStreet(ByVal LineType As eLineType, ByRef stra As clsStreet, ByVal bOnLöschen As Boolean)

        ' While bOnLöschen is True the line stays.
        If bOnLöschen = True Then Exit Sub

        ' Only the primary line slot is cleared; the street fields keep their values.
        m_StreetLines(LineType) = Nothing
        Return

    End Sub
    Public Sub ResetStreet2(ByVal LineType As eLineType, ByRef stra As clsStreet, ByVal bOnLöschen As Boolean)

        ' While bOnLöschen is True the secondary line stays.
        If bOnLöschen = True Then Exit Sub

        ' Only the secondary line slot is cleared; the Street2 fields keep their values.
        m_Street2Lines(LineType) = Nothing
        Return

    End Sub
    Public Sub RandomWalkStreets(ByVal LineType As eLineType, ByRef stra As clsStreet, ByVal bOnLöschen As Boolean)

        ' Nothing happens while deleting or on the null hex. StreetLines(LineType) must hold a
        ' line, since it is called without a check.
        If bOnLöschen = True Or Me Is Projekt.nullHex Then Return
        ' The start point is walked only when this hex carries stra on fewer than two sides. With
        ' two or more, the start is a crossing shared by other lines of stra and stays put so they
        ' keep meeting. The middle of the line is always walked.
        ShiftPoint.X = 0
        ShiftPoint.Y = 0
        'First Punkt


        If brauchtKreutzung(stra, Projekt.nullStreet) = False Then StreetLines(LineType).RandomWalkStreet(stra, ePunktType._start)


        'Mitte Punkt
        StreetLines(LineType).RandomWalkStreet(stra, ePunktType._ohne)


        'Last Punkt
        Select Case LineType
            ' The end lies in the neighbour on this line's side, so that neighbour's crossing test
            ' decides whether the end may move.
            Case eLineType.links
                If m_SWp.brauchtKreutzung(stra, Projekt.nullStreet) = False Then StreetLines(LineType).RandomWalkStreet(stra, ePunktType._end)

            Case eLineType.mitte
                If m_Sp.brauchtKreutzung(stra, Projekt.nullStreet) = False Then StreetLines(LineType).RandomWalkStreet(stra, ePunktType._end)

            Case eLineType.rechts
                If m_SOp.brauchtKreutzung(stra, Projekt.nullStreet) = False Then StreetLines(LineType).RandomWalkStreet(stra, ePunktType._end)

        End Select

        Return

    End Sub

    Public Sub RandomWalkStreets2(ByVal LineType As eLineType, ByRef stra As clsStreet, ByVal bOnLöschen As Boolean)

        ' Secondary-layer counterpart of RandomWalkStreets, using braucht2Kreutzung and
        ' RandomWalkStreet2; Street2Lines(LineType) must hold a line.
        If bOnLöschen = True Or Me Is Projekt.nullHex Then Return
        ShiftPoint.X = 0
        ShiftPoint.Y = 0
        'First Punkt


        If braucht2Kreutzung(stra, Projekt.nullStreet) = False Then Street2Lines(LineType).RandomWalkStreet2(stra, ePunktType._start)


        'Mitte Punkt
        Street2Lines(LineType).RandomWalkStreet2(stra, ePunktType._ohne)


        'Last Punkt
        Select Case LineType
            Case eLineType.links
                ' The end point moves only when the SW neighbour carries stra on fewer than two
                ' secondary sides.
                If m_SWp.braucht2Kreutzung(stra, Projekt.nullStreet) = False Then Street2Lines(LineType).RandomWalkStreet2(stra, ePunktType._end)

            Case eLineType.mitte
                If m_Sp.braucht2Kreutzung(stra, Projekt.nullStreet) = False Then Street2Lines(LineType).RandomWalkStreet2(stra, ePunktType._end)

            Case eLineType.rechts
                If m_SOp.braucht2Kreutzung(stra, Projekt.nullStreet) = False Then Street2Lines(LineType).RandomWalkStreet2(stra, ePunktType._end)

        End Select

        Return

    End Sub

    ''' <summary>
    ''' Test, ob ein Hex eine bestimmte Street benötigt (komplett auf irgendeiner Seite)
    ''' </summary>
    ''' <param name="stra">Zu testende Straße</param>
    ''' <param name="nullStreet">Nullstreet</param>
    Public Function brauchtKreutzung(ByRef stra As clsStreet, ByRef nullStreet As clsStreet) As Boolean

        'Denkfehler
        If stra Is nullStreet Then Return False

        ' Counts sides whose primary street is the same object as stra and returns True as soon as
        ' the second one is found. Example: stra on N and SO gives cnt 1 and then 2, so True; stra
        ' on a single side ends with False. Passing the null street as stra returns False before
        ' counting, so empty sides never form a crossing.
        Dim cnt As Integer
        ' N is checked first, so cnt can only reach 1 here and needs no test.
        If m_N_Street Is stra Then cnt += 1


        If m_NO_Street Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        If m_SO_Street Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        If m_S_Street Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        If m_SW_Street Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        If m_NW_Street Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        ' Zero or one matching side: no crossing is needed.
        Return False
    End Function

    ''' <summary>
    ''' Test, ob ein Hex eine bestimmte Street2 benötigt (komplett auf irgendeiner Seite)
    ''' </summary>
    ''' <param name="stra">Zu testende Straße</param>
    ''' <param name="nullStreet">Nullstreet</param>
    Public Function braucht2Kreutzung(ByRef stra As clsStreet, ByRef nullStreet As clsStreet) As Boolean

        'Denkfehler
        If stra Is nullStreet Then Return False

        ' Same count over the secondary street fields: True at the second side holding stra, False
        ' with fewer.
        Dim cnt As Integer
        If m_N_Street2 Is stra Then cnt += 1


        If m_NO_Street2 Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        If m_SO_Street2 Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        If m_S_Street2 Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        If m_SW_Street2 Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        If m_NW_Street2 Is stra Then
            cnt += 1
            If cnt = 2 Then Return True
        End If


        Return False
    End Function
#End Region

    ''' <summary>
    ''' Checkt ob die drei Punkte gegen den Uhrzeigersinn liegen 
    ''' </summary>
    ''' <returns>True = ccw
    ''' False = ccw nicht</returns>
    Private Function ccw(ByVal p0 As PointF, ByVal p1 As PointF, ByVal p2 As PointF) As Boolean
        Dim dx1 As Single
        Dim dx2 As Single
        Dim dy1 As Single
        Dim dy2 As Single

        ' dx1 and dy1 form the vector p0 to p1, and dx2 and dy2 form p0 to p2. The sign of the
        ' cross product dx1·dy2 − dy1·dx2 tells on which side of p0 to p1 the point p2 lies.
        dx1 = p1.X - p0.X
        dy1 = p1.Y - p0.Y
        dx2 = p2.X - p0.X
        dy2 = p2.Y - p0.Y

        ' Example: p0 (0,0), p1 (10,0), p2 (5,5) gives 10·5 = 50 against 0·5 = 0, so True.
        If dx1 * dy2 > dy1 * dx2 Then Return True

        If dx1 * dy2 < dy1 * dx2 Then Return False

        ' Only collinear points reach this line. p2 behind p0 on either axis gives False; any
        ' other collinear p2, on the segment or past p1, gives True. Example: p2 (-5,0) gives
        ' dx1·dx2 = -50, so False; p2 (5,0) gives True.
        If (dx1 * dx2 < 0) Or (dy1 * dy2 < 0) Then Return False

        If (dx1 * dx1 + dy1 * dy1 < dx2 * dx2 + dy2 * dy2) Then Return True

        Return True
    End Function
    ''' <summary>
    ''' Checkt ob ein Punkt innnerhalb eines Hexes liegt
    ''' </summary>

    Public Function istPunktimHex(ByVal x As Single, ByVal Y As Single) As Boolean
        ' Walks the outline edges in m_EckenArray order and requires ccw to be True for p against
        ' each edge. With the makeEcken example corners, the centre (120,67) passes all six. A
        ' point exactly on an edge also passes, since ccw is True for collinear points between the
        ' ends.
        Dim p As PointF
        p = New PointF
        p.X = x
        p.Y = Y

        'normale hexform
        If ccw(m_obenLinks, m_obenrechts, p) And _
            ccw(m_obenrechts, m_mitterechts, p) And _
            ccw(m_mitterechts, m_untenrechts, p) And _
            ccw(m_untenrechts, m_untenlinks, p) And _
            ccw(m_untenlinks, m_mittelinks, p) And _
            ccw(m_mittelinks, m_obenLinks, p) = True Then

            Return True

        End If

        Return False


    End Function
    Public Function istPunktImNachbarhex(ByVal x As Single, ByVal y As Single) As clsHex

        ' This hex is tested first, so a point on a shared edge, which counts as inside both
        ' hexes, is reported for this hex. Neighbours follow in the order N, NO, SO, S, SW, NW,
        ' each skipped when it is Projekt.nullHex; hexes further away are not searched, and a miss
        ' returns Projekt.nullHex.
        If istPunktimHex(x, y) = True Then Return Me

        'Nord ?
        If m_Np IsNot Projekt.nullHex Then
            If m_Np.istPunktimHex(x, y) = True Then Return m_Np
        End If

        'N_O ?
        If m_NOp IsNot Projekt.nullHex Then
            If m_NOp.istPunktimHex(x, y) = True Then Return m_NOp
        End If

        'S_O ?
        If m_SOp IsNot Projekt.nullHex Then
            If m_SOp.istPunktimHex(x, y) = True Then Return m_SOp
        End If

        'S ?
        If m_Sp IsNot Projekt.nullHex Then
            If m_Sp.istPunktimHex(x, y) = True Then Return m_Sp
        End If

        'S_W ?
        If m_SWp IsNot Projekt.nullHex Then
            If m_SWp.istPunktimHex(x, y) = True Then Return m_SWp
        End If

        'N_W ?
        If m_NWp IsNot Projekt.nullHex Then
            If m_NWp.istPunktimHex(x, y) = True Then Return m_NWp
        End If

        'Nur irgendein Hex
        Return Projekt.nullHex


    End Function
    ''' <summary>
    ''' CheckT ob ein Punkt Innerhalb eines Dreiecks im Hex liegt
    ''' </summary>
    Public Function istPunktimDreieck(ByVal x As Single, ByVal Y As Single) As eHEX_Dreieck
        ' The hex is split into six triangles, each an outline edge plus Mitte, with the same
        ' winding as istPunktimHex. They are tested in the order Oben, ObenRechts, UntenRechts,
        ' Unten, UntenLinks, ObenLinks, so a point on a line shared by two triangles goes to the
        ' first. Example with the makeEcken corners: (120,55) passes all three tests of obenlinks,
        ' obenrechts, Mitte and gives Oben.
        Dim p As PointF
        p = New PointF
        p.X = x
        p.Y = Y

        'normale hexform
        If ccw(m_obenLinks, m_obenrechts, p) And _
              ccw(m_obenrechts, m_Mitte, p) And _
              ccw(m_Mitte, m_obenLinks, p) = True Then

            Return eHEX_Dreieck.Oben

        End If
        If ccw(m_obenrechts, m_mitterechts, p) And _
              ccw(m_mitterechts, m_Mitte, p) And _
              ccw(m_Mitte, m_obenrechts, p) = True Then
            Return eHEX_Dreieck.ObenRechts

        End If
        If ccw(m_mitterechts, m_untenrechts, p) And _
              ccw(m_untenrechts, m_Mitte, p) And _
              ccw(m_Mitte, m_mitterechts, p) = True Then

            Return eHEX_Dreieck.UntenRechts

        End If
        If ccw(m_untenrechts, m_untenlinks, p) And _
              ccw(m_untenlinks, m_Mitte, p) And _
              ccw(m_Mitte, m_untenrechts, p) = True Then

            Return eHEX_Dreieck.Unten

        End If
        If ccw(m_untenlinks, m_mittelinks, p) And _
              ccw(m_mittelinks, m_Mitte, p) And _
              ccw(m_Mitte, m_untenlinks, p) = True Then

            Return eHEX_Dreieck.UntenLinks

        End If
        If ccw(m_mittelinks, m_obenLinks, p) And _
             ccw(m_obenLinks, m_Mitte, p) And _
             ccw(m_Mitte, m_mittelinks, p) = True Then

            Return eHEX_Dreieck.ObenLinks


        End If

        ' A point outside all six triangles, meaning outside the hex, gives keinDreieck.
        Return eHEX_Dreieck.keinDreieck


    End Function


    Public Property fid_Terrain() As vItem
        Get
            Return m_fid_Terrain
        End Get
        Set(ByVal Value As vItem)
            m_fid_Terrain = Value
        End Set
    End Property
    Public Property Terrain() As clsTerrain
        Get
            ' Reads the same field as fid_Terrain through CType. If the field holds a vItem that
            ' is not a clsTerrain, the getter throws InvalidCastException.
            Return CType(m_fid_Terrain, clsTerrain)
        End Get
        Set(ByVal Value As clsTerrain)
            m_fid_Terrain = Value
        End Set
    End Property
    Public Property fnr_Spalte() As Integer
        Get
            Return m_fnr_Spalte
        End Get
        Set(ByVal Value As Integer)
            m_fnr_Spalte = Value
        End Set
    End Property
    Public Property fnr_Zeile() As Integer
        Get
            Return m_fnr_Zeile
        End Get
        Set(ByVal Value As Integer)
            m_fnr_Zeile = Value
        End Set
    End Property
    Public Property bFreeBool() As Boolean
        Get
            Return m_bFreeBool
        End Get
        Set(ByVal Value As Boolean)
            m_bFreeBool = Value
        End Set
    End Property
    Public Property bInnerBool() As Boolean
        Get
            Return m_bInnerBool
        End Get
        Set(ByVal Value As Boolean)
            m_bInnerBool = Value
        End Set
    End Property
    Public Sub innerPolyTerrain()
        ' Terrain equality is by reference: bInnerBool is True only when all six neighbours hold
        ' the very object this hex holds.
        If m_Np.fid_Terrain Is Me.fid_Terrain And _
           m_NWp.fid_Terrain Is Me.fid_Terrain And _
           m_SWp.fid_Terrain Is Me.fid_Terrain And _
           m_Sp.fid_Terrain Is Me.fid_Terrain And _
            m_SOp.fid_Terrain Is Me.fid_Terrain And _
           m_NOp.fid_Terrain Is Me.fid_Terrain Then

            Me.bInnerBool = True

        Else

            Me.bInnerBool = False

        End If

        ' nSize is reset to 0 on every call. verteilePolyTerrain spreads only into neighbours
        ' whose nSize is 0, so hexes need this reset before a new labelling pass.
        Me.nSize = 0

    End Sub

    'Terrain_Polys verteilen ( int Poly, Ref Vektor v
    'Überschreibt alle bisherigen Polysize-information in den
    'An Vektor v angrenzenden Vektoren mit der spezifitionierten Polysize 
    Public Sub verteilePolyTerrain(ByVal Poly As Integer, ByRef v As clsTerrain, ByVal n As Integer)

        ' n counts the recursion depth along the current path, not the number of hexes labelled.
        ' Once it passes 6000 this branch stops, which bounds the call stack on very large areas.
        If n > 6000 Then Exit Sub             'Rekursion abfangen
        ' **************** Selbst Terrainliste aufladen ***************
        n = n + 1
        ' This hex is labelled with Poly without checking its own terrain. Then each neighbour, in
        ' the order N, NW, NO, S, SO, SW, that still has nSize 0 and holds the same terrain object
        ' v is labelled and visited depth first, so one call labels the connected area of v around
        ' the start.
        Me.nSize = Poly
        ' ************************************************************
        ' *************** Jetzt wird verteilt ************************

        'Nord
        If m_Np.nSize = 0 And m_Np.fid_Terrain Is v Then
            ' The neighbour is marked before the recursive call, so later tests in this call and
            ' in deeper calls see it as taken. Example: with Poly 7 and both N and S of terrain v
            ' at nSize 0, N gets 7 and spreads first; S is then skipped if that descent already
            ' reached it.
            m_Np.nSize = Poly
            m_Np.verteilePolyTerrain(Poly, v, n)
        End If
        'NW
        If m_NWp.nSize = 0 And m_NWp.fid_Terrain Is v Then
            m_NWp.nSize = Poly
            m_NWp.verteilePolyTerrain(Poly, v, n)
        End If
        'NO
        If m_NOp.nSize = 0 And m_NOp.fid_Terrain Is v Then
            m_NOp.nSize = Poly
            m_NOp.verteilePolyTerrain(Poly, v, n)
        End If
        'S
        If m_Sp.nSize = 0 And m_Sp.fid_Terrain Is v Then
            m_Sp.nSize = Poly
            m_Sp.verteilePolyTerrain(Poly, v, n)
        End If
        'SO
        If m_SOp.nSize = 0 And m_SOp.fid_Terrain Is v Then
            m_SOp.nSize = Poly
            m_SOp.verteilePolyTerrain(Poly, v, n)
        End If
        'SW
        If m_SWp.nSize = 0 And m_SWp.fid_Terrain Is v Then
            m_SWp.nSize = Poly
            m_SWp.verteilePolyTerrain(Poly, v, n)
        End If

    End Sub

    ''' <summary>
    ''' Fills in a missing or partly empty secondary street layer. m_Street2Lines is allocated when
    ''' it is Nothing, empty slots get centre-to-centre lines toward the SW, S and SO neighbours,
    ''' and every side whose Street2 is Nothing is set to stra. Existing lines and sides are left
    ''' alone, so a second call changes nothing. Mitte and the neighbour fields must be set first.
    ''' </summary>
    Public Sub InitVersion(ByRef stra As clsStreet)

        'Neu machen
        If m_Street2Lines Is Nothing Then ReDim m_Street2Lines(3)

        If m_Street2Lines(0) Is Nothing Then m_Street2Lines(0) = New clsLine(Me, eLineType.links, Mitte, m_SWp.Mitte, stra)
        If m_Street2Lines(1) Is Nothing Then m_Street2Lines(1) = New clsLine(Me, eLineType.mitte, Mitte, m_Sp.Mitte, stra)
        If m_Street2Lines(2) Is Nothing Then m_Street2Lines(2) = New clsLine(Me, eLineType.rechts, Mitte, m_SOp.Mitte, stra)

        'neue STreets2
        If m_N_Street2 Is Nothing Then m_N_Street2 = stra
        If m_NO_Street2 Is Nothing Then m_NO_Street2 = stra
        If m_NW_Street2 Is Nothing Then m_NW_Street2 = stra
        If m_S_Street2 Is Nothing Then m_S_Street2 = stra
        If m_SO_Street2 Is Nothing Then m_SO_Street2 = stra
        If m_SW_Street2 Is Nothing Then m_SW_Street2 = stra
    End Sub

    'Initialisiert Streets heixlinien etc.... 
    Public Sub init(ByRef ter As clsHexsideTerrain, ByRef stra As clsStreet, ByRef null_hex As clsHex)

        'Hexsidelinien erstellen
        m_HexsideLines(0) = New clsLine(Me, eLineType.links, HexSpinePunkt(ter, HEX_Spine.Spine_Süd_Rechts), HexSpinePunkt(ter, HEX_Spine.Spine_Ost), ter)
        ' The lines are built in slot order 0, 1, 2 so that HexSpinePunkt can give each new line
        ' the endpoint of the one just made: S starts where SW ends (Spine_Ost), and SO starts
        ' where S ends (Spine_West). makeEcken and the neighbour fields must be set before init
        ' runs.
        m_HexsideLines(1) = New clsLine(Me, eLineType.mitte, HexSpinePunkt(ter, HEX_Spine.Spine_Ost), HexSpinePunkt(ter, HEX_Spine.Spine_West), ter)
        m_HexsideLines(2) = New clsLine(Me, eLineType.rechts, HexSpinePunkt(ter, HEX_Spine.Spine_West), HexSpinePunkt(ter, HEX_Spine.Spine_Süd_Links), ter)

        'Straßen erstellen
        If m_SWp.nSize <> 99999999 Then m_StreetLines(0) = New clsLine(Me, eLineType.links, Mitte, m_SWp.Mitte, stra)
        ' Street lines run from this centre to each southern neighbour's centre and carry stra. A
        ' neighbour with nSize 99999999 gets no line, the same value that makes the street setters
        ' drop writes, and such a slot keeps whatever it held before.
        If m_Sp.nSize <> 99999999 Then m_StreetLines(1) = New clsLine(Me, eLineType.mitte, Mitte, m_Sp.Mitte, stra)
        If m_SOp.nSize <> 99999999 Then m_StreetLines(2) = New clsLine(Me, eLineType.rechts, Mitte, m_SOp.Mitte, stra)

        'Straße2 erstellen
        If m_SWp.nSize <> 99999999 Then m_Street2Lines(0) = New clsLine(Me, eLineType.links, Mitte, m_SWp.Mitte, stra)
        ' The secondary layer starts with the same centre-to-centre geometry and the same nSize
        ' rule.
        If m_Sp.nSize <> 99999999 Then m_Street2Lines(1) = New clsLine(Me, eLineType.mitte, Mitte, m_Sp.Mitte, stra)
        If m_SOp.nSize <> 99999999 Then m_Street2Lines(2) = New clsLine(Me, eLineType.rechts, Mitte, m_SOp.Mitte, stra)


    End Sub
    ''' <summary>
    ''' Assigns border values through the property setters, so southern assignments rebuild lines
    ''' and street writes go through the nSize guard. A hex with bFreeBool False gets hexside ter on
    ''' every side facing null_hex. A hex with nSize 1 gets stra on both street layers toward every
    ''' neighbour whose bFreeBool is True.
    ''' </summary>
    Public Sub VerändernStreet(ByVal veränderung As Single, ByVal shiftX As Single, ByVal shiftY As Single, ByRef ter As clsHexsideTerrain, ByRef stra As clsStreet, ByRef null_hex As clsHex)

        Dim h As clsHex = Me    'Me : veränderung eines hexes

        'Hexseiten Ränder "ersetzen"
        If bFreeBool = False Then
            If m_SWp Is null_hex Then SW_HexSide = ter
            If m_Sp Is null_hex Then S_HexSide = ter
            If m_SOp Is null_hex Then SO_HexSide = ter

            'Nord
            If m_Np Is null_hex Then N_HexSide = ter
            'NO
            If m_NOp Is null_hex Then NO_HexSide = ter
            'NW
            If m_NWp Is null_hex Then NW_HexSide = ter
        End If
        'wenn start = frei --> dann die Straße die kanten streets von frei
        If Me.nSize = 1 Then

            'SW
            If m_SWp.bFreeBool = True Then SW_Street = stra
            'S
            If m_Sp.bFreeBool = True Then S_Street = stra
            'SO
            If m_SOp.bFreeBool = True Then SO_Street = stra

            'NW
            If m_NWp.bFreeBool = True Then NW_Street = stra
            'Nord
            If m_Np.bFreeBool = True Then N_Street = stra
            'NO
            If m_NOp.bFreeBool = True Then NO_Street = stra


        End If

        'Streets2
        If Me.nSize = 1 Then
            'SW
            If m_SWp.bFreeBool = True Then SW_Street2 = stra
            'S
            If m_Sp.bFreeBool = True Then S_Street2 = stra
            'SO
            If m_SOp.bFreeBool = True Then SO_Street2 = stra

            'NW
            If m_NWp.bFreeBool = True Then NW_Street2 = stra
            'Nord
            If m_Np.bFreeBool = True Then N_Street2 = stra
            'NO
            If m_NOp.bFreeBool = True Then NO_Street2 = stra

        End If
    End Sub
    ''' <summary>
    ''' Moves and scales every existing line of this hex with GrößeÄndern. Then each side facing
    ''' null_hex gets stra in both street layers, written straight to the fields, so no setter guard
    ''' runs and no line is rebuilt; southern border slots are emptied instead.
    ''' </summary>
    Public Sub Verändern(ByVal veränderung As Single, ByVal shiftX As Single, ByVal shiftY As Single, ByRef ter As clsHexsideTerrain, ByRef stra As clsStreet, ByRef null_hex As clsHex)

        Dim h As clsHex = Me    'Me : veränderung eines hexes

        'Hexsiden lines "ersetzen"
        Dim HL_int As Integer
        ' Each slot is checked for Nothing first, since Reset calls and the border code below can
        ' leave slots empty.
        For HL_int = 0 To 2

            If Not m_HexsideLines(HL_int) Is Nothing Then m_HexsideLines(HL_int).GrößeÄndern(veränderung, shiftX, shiftY)
        Next HL_int
        'strassen lines "ersetzen"
        Dim Street_int As Integer
        For Street_int = 0 To 2
            'Straße
            If Not m_StreetLines(Street_int) Is Nothing Then m_StreetLines(Street_int).GrößeÄndern(veränderung, shiftX, shiftY)
            'Straße2
            If Not m_Street2Lines(Street_int) Is Nothing Then m_Street2Lines(Street_int).GrößeÄndern(veränderung, shiftX, shiftY)
        Next Street_int
        'Hexseiten Ränder "ersetzen"
        'SW
        If m_SWp Is null_hex Then m_StreetLines(0) = Nothing : m_SW_Street = stra
        'S
        If m_Sp Is null_hex Then m_StreetLines(1) = Nothing : m_S_Street = stra
        'SO
        If m_SOp Is null_hex Then m_StreetLines(2) = Nothing : m_SO_Street = stra

        'NW
        If m_NWp Is null_hex Then m_NW_Street = stra
        'Nord
        If m_Np Is null_hex Then m_N_Street = stra
        'NO
        If m_NOp Is null_hex Then m_NO_Street = stra

        'Streets2: siehe oben mit Straße , nur mit
        'Street2lines statt streetlines

        'SW
        If m_SWp Is null_hex Then m_Street2Lines(0) = Nothing : m_SW_Street2 = stra
        'S
        If m_Sp Is null_hex Then m_Street2Lines(1) = Nothing : m_S_Street2 = stra
        'SO
        If m_SOp Is null_hex Then m_Street2Lines(2) = Nothing : m_SO_Street2 = stra

        'NW
        If m_NWp Is null_hex Then m_NW_Street2 = stra
        'Nord
        If m_Np Is null_hex Then m_N_Street2 = stra
        'NO
        If m_NOp Is null_hex Then m_NO_Street2 = stra

    End Sub

#Region "New - Init"


    ''' <summary>
    ''' Allocates the six corners and three slots per line array; m_Street2Lines is allocated only
    ''' while it is still Nothing. Every side starts at the given nullHexside and nullStreet when
    ''' these are not Nothing; otherwise the side fields stay Nothing. Neighbour fields stay Nothing
    ''' and must be assigned before most other members are used.
    ''' </summary>
    Sub New(ByRef nullHexside As clsHexsideTerrain, ByRef nullStreet As clsStreet)

        ReDim m_EckenArray(5)

        ReDim m_HexsideLines(2)
        ReDim m_StreetLines(2)
        If m_Street2Lines Is Nothing Then ReDim m_Street2Lines(2)

        If Not nullHexside Is Nothing Then
            m_N_HexSide = nullHexside
            m_NO_HexSide = nullHexside
            m_NW_HexSide = nullHexside
            m_S_HexSide = nullHexside
            m_SO_HexSide = nullHexside
            m_SW_HexSide = nullHexside

        End If

        If Not nullStreet Is Nothing Then

            m_N_Street = nullStreet
            m_NO_Street = nullStreet
            m_NW_Street = nullStreet
            m_S_Street = nullStreet
            m_SO_Street = nullStreet
            m_SW_Street = nullStreet

            m_N_Street2 = nullStreet
            m_NO_Street2 = nullStreet
            m_NW_Street2 = nullStreet
            m_S_Street2 = nullStreet
            m_SO_Street2 = nullStreet
            m_SW_Street2 = nullStreet
        End If


    End Sub

#End Region

    Public Overrides Function CopyMe() As vItem

    End Function

    Public Sub DrawActiv(ByRef gr As Graphics)
        ' Outlines the hex in red. Before makeEcken all six corners hold the default (0,0).
        gr.DrawPolygon(Pens.Red, m_EckenArray)
    End Sub
    Public Sub DrawWhite(ByRef gr As Graphics)
        ' Fills the hex white. In TopLayerModus the outline is also drawn in white at the grid
        ' width from Projekt.Options.
        gr.FillPolygon(Brushes.White, m_EckenArray)
        If ProgrammOverlayModus = ProgOverlayModus.TopLayerModus Then
            Dim hexPen As Pen
            hexPen = New Pen(Color.White, Projekt.Options.opt_HexGridWidth)

            gr.DrawPolygon(hexPen, m_EckenArray)
            ' The pen is created on each call and disposed right after drawing.
            hexPen.Dispose()
        End If


    End Sub
    Public Sub DrawTerrain(ByRef gr As Graphics, ByRef v As vItem)
        Dim t As clsTerrain
        ' v must be a clsTerrain, or CType throws. The fill uses the texture brush or the plain
        ' brush at index 0, chosen by bTexturebrush.
        t = CType(v, clsTerrain)

        If t.bTexturebrush = True Then
            gr.FillPolygon(t.m_TextureBrush(0), m_EckenArray)
        Else
            gr.FillPolygon(t.m_Brush(0), m_EckenArray)
        End If

    End Sub

    ''' <summary>
    ''' Sherlock Lines zu einer Hexsite... nur diesen Hex prüfen... nicht nachbarhexe
    ''' </summary>
    Private Function SherlockOtherHexHexsidePoint(ByRef line As clsLine, ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As Integer

        ' -1 means no hit. It is returned for Projekt.nullHex and when no side matches; sides
        ' holding nullHexside are skipped, the same sides DrawActivHexside leaves out.
        SherlockOtherHexHexsidePoint = -1
        If Me Is Projekt.nullHex Then Exit Function

        If Not Me.m_SW_HexSide Is Projekt.nullHexside Then

            ' A result other than -1 from sherlock_Point is a hit: the line goes back through the
            ' ByRef parameter and is marked bSelected before returning.
            SherlockOtherHexHexsidePoint = sherlock_Point(m_HexsideLines(0), X, Y, zoom)

            If SherlockOtherHexHexsidePoint <> -1 Then
                line = m_HexsideLines(0)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_S_HexSide Is Projekt.nullHexside Then

            SherlockOtherHexHexsidePoint = sherlock_Point(m_HexsideLines(1), X, Y, zoom)

            If SherlockOtherHexHexsidePoint <> -1 Then
                line = m_HexsideLines(1)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_SO_HexSide Is Projekt.nullHexside Then

            SherlockOtherHexHexsidePoint = sherlock_Point(m_HexsideLines(2), X, Y, zoom)

            If SherlockOtherHexHexsidePoint <> -1 Then
                line = m_HexsideLines(2)
                line.bSelected = True
                Exit Function
            End If

        End If

        Dim olstra As clsLine

        ' North sides are tested on the owning neighbour's line (Np mitte, NOp links, NWp rechts),
        ' matching HexsideLines(HEX_Side).
        If Not Me.m_N_HexSide Is Projekt.nullHexside Then
            olstra = m_Np.HexsideLines(eLineType.mitte)
            SherlockOtherHexHexsidePoint = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexHexsidePoint <> -1 Then
                line = m_Np.HexsideLines(eLineType.mitte)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_NO_HexSide Is Projekt.nullHexside Then
            olstra = m_NOp.HexsideLines(eLineType.links)
            SherlockOtherHexHexsidePoint = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexHexsidePoint <> -1 Then
                line = m_NOp.HexsideLines(eLineType.links)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_NW_HexSide Is Projekt.nullHexside Then
            olstra = m_NWp.HexsideLines(eLineType.rechts)
            SherlockOtherHexHexsidePoint = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexHexsidePoint <> -1 Then
                line = m_NWp.HexsideLines(eLineType.rechts)
                line.bSelected = True
                Exit Function
            End If

        End If

        Exit Function
    End Function
    ''' <summary>
    ''' Sherlock alle Hexsidelines mit Snap und gibt Punkt und Zeile aus!
    ''' </summary>
    ''' <param name="line">Gefundene Zeile</param>
    ''' <param name="X">Mausposition X</param>
    ''' <param name="Y">Mausposition Y</param>
    ''' <param name="zoom">Zoomfaktor</param>
    ''' <returns>(Zeilenpunkt.)</returns>
    Public Function SherlockHexsidePoint(ByRef line As clsLine, ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As Integer

        'Zählervariable
        Dim ipoint As Integer = -1

        Dim olstra As clsLine

        Dim Seite As HEX_Side

        'SW
        If Not Me.m_SW_HexSide Is Projekt.nullHexside Then

            ' The first hit wins. This hex's SW, S and SO lines are tested first, then N, NO and
            ' NW through the neighbours' lines.
            ipoint = sherlock_Point(m_HexsideLines(0), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_HexsideLines(0)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'S
        If Not Me.m_S_HexSide Is Projekt.nullHexside Then

            ipoint = sherlock_Point(m_HexsideLines(1), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_HexsideLines(1)
                line.bSelected = True
                Return ipoint
            End If

        End If


        'SO

        If Not Me.m_SO_HexSide Is Projekt.nullHexside Then


            ipoint = sherlock_Point(m_HexsideLines(2), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_HexsideLines(2)
                line.bSelected = True
                Return ipoint
            End If

        End If


        'N
        If Not Me.m_N_HexSide Is Projekt.nullHexside Then
            olstra = m_Np.HexsideLines(eLineType.mitte)

            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_Np.HexsideLines(eLineType.mitte)
                line.bSelected = True
                Return ipoint
            End If
        End If

        'NO
        If Not Me.m_NO_HexSide Is Projekt.nullHexside Then


            olstra = m_NOp.HexsideLines(eLineType.links)
            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_NOp.HexsideLines(eLineType.links)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'NW
        If Not Me.m_NW_HexSide Is Projekt.nullHexside Then
            olstra = m_NWp.HexsideLines(eLineType.rechts)
            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_NWp.HexsideLines(eLineType.rechts)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'Nachbarn!!
        ipoint = m_Np.SherlockOtherHexHexsidePoint(line, X, Y, zoom)
        ' Each neighbour's own six sides are then searched in the order N, NO, SO, S, SW, NW,
        ' which widens the hit test to lines that do not touch this hex.
        If ipoint <> -1 Then Return ipoint

        ipoint = m_NOp.SherlockOtherHexHexsidePoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_SOp.SherlockOtherHexHexsidePoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_Sp.SherlockOtherHexHexsidePoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_SWp.SherlockOtherHexHexsidePoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_NWp.SherlockOtherHexHexsidePoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        Seite = HEX_Side.keineSeite

        ' With no point hit anywhere, sherlock_HexSide picks a side of this hex from the position.
        ' line is set to that side's line while ipoint stays -1, so a caller can get a line
        ' together with -1; without any side, line keeps what the caller passed in.
        Seite = sherlock_HexSide(Me, X, Y, zoom)

        If Seite <> HEX_Side.keineSeite Then
            line = HexsideLines(Seite)
        End If

        Return ipoint
    End Function
    ''' <summary>
    ''' Sherlock Lines zu einer Hexsite... nur diesen Hex prüfen... nicht nachbarhexe
    ''' </summary>
    Private Function SherlockOtherHexStreetPoint(ByRef line As clsLine, ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As Integer

        ' Street counterpart of SherlockOtherHexHexsidePoint: it returns -1 for the null hex,
        ' skips sides holding nullStreet, tests own slots before neighbour-owned north lines, and
        ' marks and returns the first hit.
        SherlockOtherHexStreetPoint = -1
        If Me Is Projekt.nullHex Then Exit Function

        If Not Me.m_SW_Street Is Projekt.nullStreet Then

            SherlockOtherHexStreetPoint = sherlock_Point(m_StreetLines(0), X, Y, zoom)

            If SherlockOtherHexStreetPoint <> -1 Then
                line = m_StreetLines(0)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_S_Street Is Projekt.nullStreet Then

            SherlockOtherHexStreetPoint = sherlock_Point(m_StreetLines(1), X, Y, zoom)

            If SherlockOtherHexStreetPoint <> -1 Then
                line = m_StreetLines(1)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_SO_Street Is Projekt.nullStreet Then

            SherlockOtherHexStreetPoint = sherlock_Point(m_StreetLines(2), X, Y, zoom)

            If SherlockOtherHexStreetPoint <> -1 Then
                line = m_StreetLines(2)
                line.bSelected = True
                Exit Function
            End If

        End If

        Dim olstra As clsLine

        ' North sides use the neighbour's primary street line, matching StreetLines(HEX_Side).
        If Not Me.m_N_Street Is Projekt.nullStreet Then
            olstra = m_Np.StreetLines(eLineType.mitte)
            SherlockOtherHexStreetPoint = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexStreetPoint <> -1 Then
                line = m_Np.StreetLines(eLineType.mitte)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_NO_Street Is Projekt.nullStreet Then
            olstra = m_NOp.StreetLines(eLineType.links)
            SherlockOtherHexStreetPoint = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexStreetPoint <> -1 Then
                line = m_NOp.StreetLines(eLineType.links)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_NW_Street Is Projekt.nullStreet Then
            olstra = m_NWp.StreetLines(eLineType.rechts)
            SherlockOtherHexStreetPoint = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexStreetPoint <> -1 Then
                line = m_NWp.StreetLines(eLineType.rechts)
                line.bSelected = True
                Exit Function
            End If

        End If

        Exit Function
    End Function
    Private Function SherlockOtherHexStreet2Point(ByRef line As clsLine, ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As Integer

        ' Same search over the secondary layer: sides holding nullStreet in Street2 are skipped,
        ' and the first hit is marked bSelected.
        SherlockOtherHexStreet2Point = -1
        If Me Is Projekt.nullHex Then Exit Function

        If Not Me.m_SW_Street2 Is Projekt.nullStreet Then

            SherlockOtherHexStreet2Point = sherlock_Point(m_Street2Lines(0), X, Y, zoom)

            If SherlockOtherHexStreet2Point <> -1 Then
                line = m_Street2Lines(0)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_S_Street2 Is Projekt.nullStreet Then

            SherlockOtherHexStreet2Point = sherlock_Point(m_Street2Lines(1), X, Y, zoom)

            If SherlockOtherHexStreet2Point <> -1 Then
                line = m_Street2Lines(1)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_SO_Street2 Is Projekt.nullStreet Then

            SherlockOtherHexStreet2Point = sherlock_Point(m_Street2Lines(2), X, Y, zoom)

            If SherlockOtherHexStreet2Point <> -1 Then
                line = m_Street2Lines(2)
                line.bSelected = True
                Exit Function
            End If

        End If

        Dim olstra As clsLine

        ' North sides use the neighbour's secondary line, matching Street2Lines(HEX_Side).
        If Not Me.m_N_Street2 Is Projekt.nullStreet Then
            olstra = m_Np.Street2Lines(eLineType.mitte)
            SherlockOtherHexStreet2Point = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexStreet2Point <> -1 Then
                line = m_Np.Street2Lines(eLineType.mitte)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_NO_Street2 Is Projekt.nullStreet Then
            olstra = m_NOp.Street2Lines(eLineType.links)
            SherlockOtherHexStreet2Point = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexStreet2Point <> -1 Then
                line = m_NOp.Street2Lines(eLineType.links)
                line.bSelected = True
                Exit Function
            End If

        End If

        If Not Me.m_NW_Street2 Is Projekt.nullStreet Then
            olstra = m_NWp.Street2Lines(eLineType.rechts)
            SherlockOtherHexStreet2Point = sherlock_Point(olstra, X, Y, zoom)

            If SherlockOtherHexStreet2Point <> -1 Then
                line = m_NWp.Street2Lines(eLineType.rechts)
                line.bSelected = True
                Exit Function
            End If

        End If

        Exit Function
    End Function
    ''' <summary>
    ''' Sherlock alle Streetlines mit Snap und gibt Punkt und Zeile aus!
    ''' </summary>
    ''' <param name="line">Gefundene Zeile</param>
    ''' <param name="X">Mausposition X</param>
    ''' <param name="Y">Mausposition Y</param>
    ''' <param name="zoom">Zoomfaktor</param>
    ''' <returns>(Zeilenpunkt.)</returns>
    Public Function SherlockStreetPoint(ByRef line As clsLine, ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As Integer

        'Zählervariable
        Dim ipoint As Integer = -1

        Dim olstra As clsLine

        Dim Seite As HEX_Side

        'SW
        If Not Me.m_SW_Street Is Projekt.nullStreet Then

            ' Same order as SherlockHexsidePoint: own SW, S, SO, then N, NO, NW through the
            ' neighbours, and the first hit is marked and returned.
            ipoint = sherlock_Point(m_StreetLines(0), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_StreetLines(0)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'S
        If Not Me.m_S_Street Is Projekt.nullStreet Then

            ipoint = sherlock_Point(m_StreetLines(1), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_StreetLines(1)
                line.bSelected = True
                Return ipoint
            End If

        End If


        'SO

        If Not Me.m_SO_Street Is Projekt.nullStreet Then


            ipoint = sherlock_Point(m_StreetLines(2), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_StreetLines(2)
                line.bSelected = True
                Return ipoint
            End If

        End If


        'N
        If Not Me.m_N_Street Is Projekt.nullStreet Then
            olstra = m_Np.StreetLines(eLineType.mitte)

            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_Np.StreetLines(eLineType.mitte)
                line.bSelected = True
                Return ipoint
            End If
        End If

        'NO
        If Not Me.m_NO_Street Is Projekt.nullStreet Then


            olstra = m_NOp.StreetLines(eLineType.links)
            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_NOp.StreetLines(eLineType.links)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'NW
        If Not Me.m_NW_Street Is Projekt.nullStreet Then


            olstra = m_NWp.StreetLines(eLineType.rechts)
            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_NWp.StreetLines(eLineType.rechts)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'Nachbarn!!
        ipoint = m_Np.SherlockOtherHexStreetPoint(line, X, Y, zoom)
        ' Neighbours are searched on their own six sides in the order N, NO, SO, S, SW, NW.
        If ipoint <> -1 Then Return ipoint

        ipoint = m_NOp.SherlockOtherHexStreetPoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_SOp.SherlockOtherHexStreetPoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_Sp.SherlockOtherHexStreetPoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_SWp.SherlockOtherHexStreetPoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_NWp.SherlockOtherHexStreetPoint(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        Seite = HEX_Side.keineSeite

        ' Fallback by side: line is set to this side's primary street line, while the result stays
        ' -1.
        Seite = sherlock_HexSide(Me, X, Y, zoom)

        If Seite <> HEX_Side.keineSeite Then
            line = StreetLines(Seite)
        End If

        Return ipoint
    End Function
    ''' <summary>
    ''' Secondary-layer version of SherlockStreetPoint with the same search order, the same marking
    ''' of the hit line and the same fallback through sherlock_HexSide.
    ''' </summary>
    Public Function SherlockStreet2Point(ByRef line As clsLine, ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As Integer

        'Zählervariable
        Dim ipoint As Integer = -1

        Dim olstra As clsLine

        Dim Seite As HEX_Side

        'SW
        If Not Me.m_SW_Street2 Is Projekt.nullStreet Then

            ipoint = sherlock_Point(m_Street2Lines(0), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_Street2Lines(0)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'S
        If Not Me.m_S_Street2 Is Projekt.nullStreet Then

            ipoint = sherlock_Point(m_Street2Lines(1), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_Street2Lines(1)
                line.bSelected = True
                Return ipoint
            End If

        End If


        'SO

        If Not Me.m_SO_Street2 Is Projekt.nullStreet Then


            ipoint = sherlock_Point(m_Street2Lines(2), X, Y, zoom)

            If ipoint <> -1 Then
                line = m_Street2Lines(2)
                line.bSelected = True
                Return ipoint
            End If

        End If


        'N
        If Not Me.m_N_Street2 Is Projekt.nullStreet Then
            olstra = m_Np.Street2Lines(eLineType.mitte)

            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_Np.Street2Lines(eLineType.mitte)
                line.bSelected = True
                Return ipoint
            End If
        End If

        'NO
        If Not Me.m_NO_Street2 Is Projekt.nullStreet Then


            olstra = m_NOp.Street2Lines(eLineType.links)
            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_NOp.Street2Lines(eLineType.links)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'NW
        If Not Me.m_NW_Street2 Is Projekt.nullStreet Then


            olstra = m_NWp.Street2Lines(eLineType.rechts)
            ipoint = sherlock_Point(olstra, X, Y, zoom)

            If ipoint <> -1 Then
                line = m_NWp.Street2Lines(eLineType.rechts)
                line.bSelected = True
                Return ipoint
            End If

        End If

        'Nachbarn!!
        ipoint = m_Np.SherlockOtherHexStreet2Point(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_NOp.SherlockOtherHexStreet2Point(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_SOp.SherlockOtherHexStreet2Point(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_Sp.SherlockOtherHexStreet2Point(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_SWp.SherlockOtherHexStreet2Point(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        ipoint = m_NWp.SherlockOtherHexStreet2Point(line, X, Y, zoom)
        If ipoint <> -1 Then Return ipoint

        Seite = HEX_Side.keineSeite

        Seite = sherlock_HexSide(Me, X, Y, zoom)

        If Seite <> HEX_Side.keineSeite Then
            ' The fallback reads the secondary line of the chosen side; ipoint stays -1.
            line = Street2Lines(Seite)
        End If

        Return ipoint
    End Function
    Public Sub DrawActivHexside(ByRef gr As Graphics)

        ' Highlights every side whose hexside is not nullHexside, using the owning neighbour's
        ' line for the north sides. Each such line must exist, since DrawActiv is called without a
        ' Nothing check.
        If Not m_SW_HexSide Is Projekt.nullHexside Then m_HexsideLines(0).DrawActiv(gr)
        If Not m_S_HexSide Is Projekt.nullHexside Then m_HexsideLines(1).DrawActiv(gr)
        If Not m_SO_HexSide Is Projekt.nullHexside Then m_HexsideLines(2).DrawActiv(gr)
        If Not m_N_HexSide Is Projekt.nullHexside Then m_Np.HexsideLines(eLineType.mitte).DrawActiv(gr)
        If Not m_NO_HexSide Is Projekt.nullHexside Then m_NOp.HexsideLines(eLineType.links).DrawActiv(gr)
        If Not m_NW_HexSide Is Projekt.nullHexside Then m_NWp.HexsideLines(eLineType.rechts).DrawActiv(gr)

    End Sub
    Public Sub DrawActivStreet(ByRef gr As Graphics)

        ' ProgrammStreetModus picks the layer: Primary draws the street lines, Secondary the
        ' Street2 lines, and any other mode draws nothing. Sides holding nullStreet are skipped.
        Select Case ProgrammStreetModus
            Case ProgStreetModus.Primary

                If Not m_SW_Street Is Projekt.nullStreet Then m_StreetLines(0).DrawActiv(gr)
                If Not m_S_Street Is Projekt.nullStreet Then m_StreetLines(1).DrawActiv(gr)
                If Not m_SO_Street Is Projekt.nullStreet Then m_StreetLines(2).DrawActiv(gr)
                If Not m_N_Street Is Projekt.nullStreet Then m_Np.StreetLines(eLineType.mitte).DrawActiv(gr)
                If Not m_NO_Street Is Projekt.nullStreet Then m_NOp.StreetLines(eLineType.links).DrawActiv(gr)
                If Not m_NW_Street Is Projekt.nullStreet Then m_NWp.StreetLines(eLineType.rechts).DrawActiv(gr)

            Case ProgStreetModus.Secondary

                If Not m_SW_Street2 Is Projekt.nullStreet Then m_Street2Lines(0).DrawActiv(gr)
                If Not m_S_Street2 Is Projekt.nullStreet Then m_Street2Lines(1).DrawActiv(gr)
                If Not m_SO_Street2 Is Projekt.nullStreet Then m_Street2Lines(2).DrawActiv(gr)
                If Not m_N_Street2 Is Projekt.nullStreet Then m_Np.Street2Lines(eLineType.mitte).DrawActiv(gr)
                If Not m_NO_Street2 Is Projekt.nullStreet Then m_NOp.Street2Lines(eLineType.links).DrawActiv(gr)
                If Not m_NW_Street2 Is Projekt.nullStreet Then m_NWp.Street2Lines(eLineType.rechts).DrawActiv(gr)
        End Select
    End Sub
    Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)

    End Sub

#End Region

End Class
