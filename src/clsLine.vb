' Keeps the control points of one curve on a hex map, plus a GraphicsPath built from them for hit
' testing, and lets the curve be selected, dragged, straightened, extended and rescaled. A drag
' runs through selectPoint, which records the point index and the grab offset. One of the
' Move...Line methods follows; it calls MovePoint on this curve and on neighbouring curves that
' share the same street or hexside object, so joined ends stay together. The random-walk methods
' use the same route: they set nSelctedPoint themselves, compute an absolute target and pass zoom
' 1. The path is not serialized and is rebuilt after loading.
Option Strict On
Imports System.Drawing

''' <summary>
''' One map curve: four control points inside hex m_Hex, leaving across the side named by
''' m_LineType. Each constructor sets either a street or a hexside terrain and leaves the other
''' Nothing. The bIstStreet and bIstHexside checks rely on that.
''' </summary>
<Serializable()> Public Class clsLine
    ''' <summary>
    ''' Index of the control point being dragged, or -1 when none is. Set by selectPoint and the
    ''' random walks, cleared by deselectPoint, by bSelected = False and at the end of each random
    ''' walk.
    ''' </summary>
    Private nSelctedPoint As Integer
    ''' <summary>
    ''' Last index picked by selectPoint. Unlike nSelctedPoint it survives deselection, so add() can
    ''' still insert there later. It starts at 0, and add() does nothing for 0, so add() has no
    ''' effect until a point other than the first has been picked.
    ''' </summary>
    Private nLastSelectedPoint As Integer

    ''' <summary>
    ''' Derived from m_pointsArray and rebuilt whenever the points change shape. It is excluded from
    ''' serialization, which is why AfterDeserializing exists.
    ''' </summary>
    <NonSerialized()> Private m_Path As Drawing2D.GraphicsPath

    Public ReadOnly Property Path() As Drawing2D.GraphicsPath
        Get
            Path = m_Path
        End Get
    End Property

    ''' <summary>
    ''' Runs after deserialization and rebuilds the path from the restored points. Without this step
    ''' Path would be Nothing, and selectLine and MovePoint would fail on the first use of m_Path.
    ''' </summary>
    <System.Runtime.Serialization.OnDeserialized()> Private Sub AfterDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)
        m_Path = New Drawing2D.GraphicsPath
        m_Path.AddCurve(m_pointsArray)
    End Sub

    ''' <summary>
    ''' Control points in curve order. Index 0 is the start and the last index is the end. There are
    ''' four points until addPoint grows the array.
    ''' </summary>
    Private m_pointsArray(3) As PointF
    Private m_oHexside As clsHexsideTerrain
    Private m_oStreet As clsStreet

#Region "Öffentliches Interface"
    ''' <summary>
    ''' Returns the live array, not a copy, so callers that write into it change this curve's points
    ''' without updating m_Path.
    ''' </summary>
    Public ReadOnly Property Curve() As PointF()
        Get
            Curve = m_pointsArray
        End Get
    End Property
    Public ReadOnly Property oHexside() As clsHexsideTerrain
        Get
            oHexside = m_oHexside
        End Get
    End Property
    Public ReadOnly Property oStreet() As clsStreet
        Get
            oStreet = m_oStreet
        End Get
    End Property
    ''' <summary>
    ''' True only when a street is set and no hexside terrain is. Each constructor sets exactly one
    ''' of the two, so this separates the two kinds of curve. MoveStreetLine and MoveStreet2Line do
    ''' nothing unless it holds.
    ''' </summary>
    Private ReadOnly Property bIstStreet() As Boolean
        Get
            If m_oHexside Is Nothing And m_oStreet Is Nothing = False Then
                bIstStreet = True
            End If
        End Get
    End Property
    Private ReadOnly Property bIstHexside() As Boolean
        Get
            If m_oHexside Is Nothing = False And m_oStreet Is Nothing Then
                bIstHexside = True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Maps the line type to the side the curve leaves through: links to SW, mitte to S, rechts to
    ''' SO. This is the same pairing sherlock_NachbarHex uses to pick a neighbour. Any other line
    ''' type returns the enum's default value.
    ''' </summary>
    Public ReadOnly Property HexSide() As HEX_Side
        Get
            Select Case m_LineType
                Case eLineType.links
                    Return HEX_Side.Side_SW
                Case eLineType.mitte
                    Return HEX_Side.Side_S
                Case eLineType.rechts
                    Return HEX_Side.Side_SO
            End Select
        End Get
    End Property

    Private m_LineType As eLineType
    Public ReadOnly Property LineType() As eLineType
        Get
            LineType = m_LineType
        End Get
    End Property
    Private m_Hex As clsHex
    Public ReadOnly Property Hex() As clsHex
        Get
            Hex = m_Hex
        End Get
    End Property

    ''' <summary>
    ''' Converts screen coordinates to map coordinates by dividing by zoom, for example X = 300 at
    ''' zoom 1.5 gives 200. It then asks first the curve's own hex and then the neighbour across the
    ''' curve's side whether the point falls in one of their neighbour hexes. It returns True on the
    ''' first answer that is not Projekt.nullHex.
    ''' </summary>
    Public Function sherlock_NachbarHex(ByVal X As Double, ByVal Y As Double, ByVal zoom As Single) As Boolean
        Dim nHex, nHexA As clsHex
        Dim lx, ly As Single
        Dim z As Single
        z = 1 / zoom

        lx = CSng(X * z)
        ly = CSng(Y * z)

        ' Both Nothing and the shared nullHex placeholder count as "no hex" here, so each is
        ' checked before istPunktImNachbarhex is called.
        nHex = m_Hex
        If nHex Is Nothing = False Then
            If nHex Is Projekt.nullHex = False Then
                nHexA = nHex.istPunktImNachbarhex(lx, ly)
                If nHexA Is Projekt.nullHex = False Then
                    Return True
                End If
            End If
        End If

        ' Chooses the neighbour that the curve crosses into, with the same side mapping as
        ' HexSide.
        Select Case m_LineType
            Case eLineType.links
                nHex = m_Hex.m_SWp
            Case eLineType.mitte
                nHex = m_Hex.m_Sp
            Case eLineType.rechts
                nHex = m_Hex.m_SOp
        End Select

        If nHex Is Nothing = False Then
            If nHex Is Projekt.nullHex = False Then
                nHexA = nHex.istPunktImNachbarhex(lx, ly)
                If nHexA Is Projekt.nullHex = False Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Keeps both end points and sets the two inner points from them with EinDrittelPunkt and
    ''' ZweiDrittelPunkt, the same placement the constructors use. The path is then rebuilt so hit
    ''' testing follows the new shape.
    ''' </summary>
    Public Sub makeStraitLine()
        m_pointsArray(1) = EinDrittelPunkt(m_pointsArray(0), m_pointsArray(3))
        m_pointsArray(2) = ZweiDrittelPunkt(m_pointsArray(0), m_pointsArray(3))
        m_Path.Reset()
        m_Path.AddCurve(m_pointsArray)
    End Sub

    ''' <summary>
    ''' Street constructor. The inner points come from the two end points, so a new curve starts in
    ''' the same shape makeStraitLine produces. m_oHexside stays Nothing, which makes bIstStreet
    ''' true. The curve starts unselected with no point selected.
    ''' </summary>
    Public Sub New(ByRef hex As clsHex, ByVal lt As eLineType, ByVal p0 As PointF, ByVal p3 As PointF, ByRef ter As clsStreet)
        Dim p1 As PointF = EinDrittelPunkt(p0, p3)
        Dim p2 As PointF = ZweiDrittelPunkt(p0, p3)

        m_Hex = hex
        m_LineType = lt
        m_bSelected = False

        m_oStreet = ter

        nSelctedPoint = -1
        m_pointsArray(0) = p0
        m_pointsArray(1) = p1
        m_pointsArray(2) = p2
        m_pointsArray(3) = p3
        m_Path = New Drawing2D.GraphicsPath
        m_Path.AddCurve(m_pointsArray)
    End Sub
    ''' <summary>
    ''' Hexside constructor. It mirrors the street constructor but sets only m_oHexside, so
    ''' bIstHexside is true and every street move method ignores this curve.
    ''' </summary>
    Public Sub New(ByRef hex As clsHex, ByVal lt As eLineType, ByVal p0 As PointF, ByVal p3 As PointF, ByRef ter As clsHexsideTerrain)
        Dim p1 As PointF = EinDrittelPunkt(p0, p3)
        Dim p2 As PointF = ZweiDrittelPunkt(p0, p3)

        m_Hex = hex
        m_LineType = lt
        m_bSelected = False

        m_oHexside = ter

        nSelctedPoint = -1
        m_pointsArray(0) = p0
        m_pointsArray(1) = p1
        m_pointsArray(2) = p2
        m_pointsArray(3) = p3
        m_Path = New Drawing2D.GraphicsPath
        m_Path.AddCurve(m_pointsArray)
    End Sub

    ''' <summary>
    ''' Draws the curve through all control points with the shared highlight pen, whether or not the
    ''' curve is selected.
    ''' </summary>
    Public Sub DrawHighlited(ByRef gr As Graphics)
        gr.DrawCurve(HighLightRedPen, m_pointsArray)
    End Sub
    ''' <summary>
    ''' Draws point handles only while the curve is selected. Each handle is a circle of diameter
    ''' width·2 centred on its point; for example, width 3 gives a 6×6 box starting 3 units up and
    ''' left of the point. The selected point is filled with the highlight colour and the others are
    ''' outlined in black. The shared colorBrush has its colour set even when nothing is drawn.
    ''' </summary>
    Public Sub Draw(ByRef gr As Graphics, width As Single)
        Dim i As Integer, gr1 As Single, r As RectangleF
        gr1 = width * 2
        r = New RectangleF(0, 0, gr1, gr1)
        colorBrush.Color = HighLightSelectedColor
        If m_bSelected Then
            For i = 0 To UBound(m_pointsArray)
                r.X = m_pointsArray(i).X - gr1 / 2
                r.Y = m_pointsArray(i).Y - gr1 / 2
                If i = nSelctedPoint Then
                    gr.FillEllipse(colorBrush, r)
                Else
                    gr.DrawEllipse(Pens.Black, r)
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Draws the same handles as Draw but with a fixed diameter of 6 and without checking
    ''' m_bSelected.
    ''' </summary>
    Public Sub DrawActiv(ByRef gr As Graphics)
        Dim i As Integer, gr1 As Single, r As RectangleF
        gr1 = 6
        r = New RectangleF(0, 0, gr1, gr1)
        colorBrush.Color = HighLightSelectedColor

        For i = 0 To UBound(m_pointsArray)
            r.X = m_pointsArray(i).X - gr1 / 2
            r.Y = m_pointsArray(i).Y - gr1 / 2
            If i = nSelctedPoint Then
                gr.FillEllipse(colorBrush, r)
            Else
                gr.DrawEllipse(Pens.Black, r)
            End If
        Next i
    End Sub
    Public Sub deselectPoint()
        nSelctedPoint = -1
    End Sub

    ''' <summary>
    ''' Hit-tests the current path. After construction, makeStraitLine, GrößeÄndern or
    ''' deserialization the path holds the bare curve. After MovePoint it holds the outline widened
    ''' by MovePathPen, so a hit is then anything within that pen's width of the curve.
    ''' </summary>
    Public Function selectLine(ByVal p As PointF) As Boolean
        Return m_Path.IsVisible(p.X, p.Y)
    End Function

    ''' <summary>
    ''' Moves one control point to the pointer. The coordinates are divided by zoom and the grab
    ''' offset stored by selectPoint is subtracted, so the point keeps the same distance from the
    ''' pointer it had when grabbed. With zoom 2, X = 200 and ShiftPoint.X = -2, the point's X
    ''' becomes 102.
    ''' </summary>
    Private Sub MovePoint(ByVal X As Single, ByVal Y As Single, zoom As Single, Optional nP As ePunktType = ePunktType._ohne)
        Dim nPt As Integer
        X = X * (1 / zoom)
        Y = Y * (1 / zoom)
        ' _ohne means "whatever nSelctedPoint holds", so the caller must have selected a point
        ' first. _start and _end let one curve move a neighbouring curve's index 0 or index 3
        ' directly.
        If nP = ePunktType._ohne Then
            nPt = nSelctedPoint
        Else
            Select Case nP
                Case ePunktType._start
                    nPt = 0
                Case ePunktType._end
                    nPt = 3
            End Select
        End If

        m_pointsArray(nPt).X = X - ShiftPoint.X
        m_pointsArray(nPt).Y = Y - ShiftPoint.Y

        ' The path is rebuilt and then widened, so selectLine's hit area after a move is a band
        ' around the curve rather than the curve itself.
        m_Path.Reset()
        m_Path.AddCurve(m_pointsArray)
        m_Path.Widen(MovePathPen)
    End Sub

    ''' <summary>
    ''' Side length of the square hit box around each control point; the half value centres the box
    ''' on the point.
    ''' </summary>
    Private Const KreisGröße As Integer = 8
    Private Const halbeKreisGröße As Integer = 4

    ''' <summary>
    ''' Tests the points in index order against an 8×8 box centred on each one and returns the first
    ''' index whose box contains p, or -1. Where boxes overlap, the lower index wins. Example: a
    ''' point at (100,50) gives the box (96,46); a click at (98,47) selects it and stores ShiftPoint
    ''' (-2,-3), the click's offset from the point. MovePoint later subtracts that offset.
    ''' </summary>
    Public Function selectPoint(ByVal p As PointF) As Integer
        Dim r As RectangleF, i As Integer
        r = New RectangleF(0, 0, KreisGröße, KreisGröße)
        For i = 0 To UBound(m_pointsArray)
            r.X = m_pointsArray(i).X - halbeKreisGröße
            r.Y = m_pointsArray(i).Y - halbeKreisGröße
            If r.Contains(p) Then
                nSelctedPoint = i
                nLastSelectedPoint = i
                ShiftPoint.X = p.X - r.X - halbeKreisGröße
                ShiftPoint.Y = p.Y - r.Y - halbeKreisGröße
                Return i
            End If
        Next i
        Return -1
    End Function

#End Region
    Public ReadOnly Property isPointSelected() As Boolean
        Get
            If nSelctedPoint = -1 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Uses UBound rather than the literal 3, so after add() inserts points "end" still means the
    ''' last point.
    ''' </summary>
    Public ReadOnly Property bStartOderEndPunktSelected() As Boolean
        Get
            If nSelctedPoint = 0 Or nSelctedPoint = UBound(m_pointsArray) Then Return True Else Return False
        End Get
    End Property
    Public ReadOnly Property bStartPunktSelected() As Boolean
        Get
            If nSelctedPoint = 0 Then Return True Else Return False
        End Get
    End Property
    Public ReadOnly Property bEndPunktSelected() As Boolean
        Get
            If nSelctedPoint = UBound(m_pointsArray) Then Return True Else Return False
        End Get
    End Property

    Public ReadOnly Property pFirstPoint() As PointF
        Get
            pFirstPoint = m_pointsArray(0)
        End Get
    End Property
    Public ReadOnly Property pLastPoint() As PointF
        Get
            pLastPoint = m_pointsArray(UBound(m_pointsArray))
        End Get
    End Property

    ''' <summary>
    ''' Adds a random offset to x and y; the caller has already put any directional shift in them,
    ''' so the two add up. r1 is half of fRandomWalkHexSize times fRandomWalkHexSide, and r2 =
    ''' r1·√3. For example, size 40 and factor 0.5 give r1 = 10 and r2 ≈ 17.32. Each offset is
    ''' WSingle of twice the radius minus the radius.
    ''' </summary>
    Private Sub RandomHexSidePoint(ByRef ter As clsHexsideTerrain, ByRef x As Single, ByRef y As Single)
        Dim r1 As Single = fRandomWalkHexSize / 2 * fRandomWalkHexSide
        Dim r2 As Single = r1 * CSng(Math.Sqrt(3))
        x = x + (WSingle(r1 * 2) - r1)
        y = y + (WSingle(r2 * 2) - r2)
    End Sub

    ''' <summary>
    ''' Moves one end point or both inner points of a hexside curve. It optionally applies a fixed
    ''' directional shift and a random offset, then adds the point's current position so the target
    ''' is absolute. The move goes through MoveHexSideLine with zoom 1, which also carries the end
    ''' points of matching neighbour curves along.
    ''' </summary>
    Public Sub RandomWalkHexSide(ByRef ter As clsHexsideTerrain, ByVal nP As ePunktType, ByVal dir As RichtungShift)
        Dim x As Single, y As Single
        If bShiftHexside Then
            ' The shift length dx is fShiftHexSideFactor times half the terrain's vBreite.
            ' Diagonal directions move dx/√3 sideways and dx vertically; for dx = 6 that is about
            ' 3.46 in x and 6 in y. W and O move dx in x only.
            Dim dx As Single = fShiftHexSideFactor * (ter.vBreite / 2)
            Dim dx1 As Single = dx / CSng(Math.Sqrt(3))
            Dim dx2 As Single = dx
            Select Case dir
                Case RichtungShift.NW : x -= dx1 : y -= dx2
                Case RichtungShift.W : x -= dx
                Case RichtungShift.SW : x -= dx1 : y += dx2
                Case RichtungShift.SO : x += dx1 : y += dx2
                Case RichtungShift.O : x += dx
                Case RichtungShift.NO : x += dx1 : y -= dx2
            End Select
        End If

        Select Case nP
            ' Setting nSelctedPoint before the move makes MovePoint's _ohne default pick this
            ' index and makes bStartOderEndPunktSelected true, so neighbours sharing this end
            ' follow.
            Case ePunktType._start
                nSelctedPoint = 0
                If bRandomHexsideFactor Then RandomHexSidePoint(ter, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveHexSideLine(x, y, 1)
            ' _ohne walks the two inner points. An inner index is neither start nor end, so only
            ' this curve changes.
            Case ePunktType._ohne
                nSelctedPoint = 1
                If bRandomHexsideFactor Then RandomHexSidePoint(ter, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveHexSideLine(x, y, 1)

                ' x and y are reset here, so the second inner point gets only its own random
                ' offset and not the directional shift applied to the first.
                x = 0 : y = 0
                nSelctedPoint = 2
                If bRandomHexsideFactor Then RandomHexSidePoint(ter, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveHexSideLine(x, y, 1)
            Case ePunktType._end
                nSelctedPoint = 3
                If bRandomHexsideFactor Then RandomHexSidePoint(ter, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveHexSideLine(x, y, 1)
        End Select
        ' Clears the temporary selection so the walk leaves no point selected for the next drag.
        nSelctedPoint = -1
    End Sub

    ''' <summary>
    ''' Overwrites x and y instead of adding to them, which is why the street walks need no reset
    ''' between points. CInt rounds half to even, so fRandomWalkStreet = 1.25 passes 2 (from 2.5) to
    ''' WX, while 2.5 passes 5.
    ''' </summary>
    Private Sub RandomStreetPoint(ByRef stra As clsStreet, ByRef x As Single, ByRef y As Single)
        Dim d As Single = fRandomWalkStreet

        x = WX(CInt(d * 2)) - d
        y = WX(CInt(d * 2)) - d
    End Sub

    ''' <summary>
    ''' Street version of the random walk. Each chosen point gets a fresh offset around its current
    ''' position and moves through MoveStreetLine with zoom 1. Nothing changes unless this is a
    ''' street curve.
    ''' </summary>
    Public Sub RandomWalkStreet(ByRef stra As clsStreet, ByVal nP As ePunktType)
        Dim x As Single, y As Single
        Select Case nP
            Case ePunktType._start
                nSelctedPoint = 0
                RandomStreetPoint(stra, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveStreetLine(x, y, 1)
            Case ePunktType._ohne
                nSelctedPoint = 1
                RandomStreetPoint(stra, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveStreetLine(x, y, 1)

                nSelctedPoint = 2
                RandomStreetPoint(stra, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveStreetLine(x, y, 1)
            Case ePunktType._end
                nSelctedPoint = 3
                RandomStreetPoint(stra, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveStreetLine(x, y, 1)
        End Select
        nSelctedPoint = -1
    End Sub
    ''' <summary>
    ''' Same walk as RandomWalkStreet, but it moves through MoveStreet2Line, so the joined curves
    ''' come from the hexes' Street2Lines sets.
    ''' </summary>
    Public Sub RandomWalkStreet2(ByRef stra As clsStreet, ByVal nP As ePunktType)
        Dim x As Single, y As Single
        Select Case nP
            Case ePunktType._start
                nSelctedPoint = 0
                RandomStreetPoint(stra, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveStreet2Line(x, y, 1)
            Case ePunktType._ohne
                nSelctedPoint = 1
                RandomStreetPoint(stra, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveStreet2Line(x, y, 1)

                nSelctedPoint = 2
                RandomStreetPoint(stra, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveStreet2Line(x, y, 1)
            Case ePunktType._end
                nSelctedPoint = 3
                RandomStreetPoint(stra, x, y)
                x += m_pointsArray(nSelctedPoint).X
                y += m_pointsArray(nSelctedPoint).Y
                MoveStreet2Line(x, y, 1)
        End Select
        nSelctedPoint = -1
    End Sub
    ''' <summary>
    ''' Drags the selected point of a street curve and keeps the same street joined across curves.
    ''' For the start point, it moves the start of every curve of this hex in StreetLines that
    ''' carries the same street object, which includes this curve if it is stored there. It also
    ''' moves the ends of the curves from the NW, N and NO neighbours that carry that street. For
    ''' the end point, it moves this point and then the matching curves around the hex this curve
    ''' leads into. For an inner point only this curve moves.
    ''' </summary>
    Public Sub MoveStreetLine(ByVal X As Single, ByVal Y As Single, zoom As Single)
        ' Curves are matched by reference with Is on oStreet, so only curves holding the identical
        ' street object follow, not an equal copy.
        If bIstStreet Then
            If bStartOderEndPunktSelected Then
                If bStartPunktSelected Then
                    If m_Hex.StreetLines(eLineType.rechts) Is Nothing = False Then
                        If m_Hex.StreetLines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.StreetLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                    End If
                    If m_Hex.StreetLines(eLineType.mitte) Is Nothing = False Then
                        If m_Hex.StreetLines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.StreetLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                    End If
                    If m_Hex.StreetLines(eLineType.links) Is Nothing = False Then
                        If m_Hex.StreetLines(eLineType.links).oStreet Is m_oStreet Then m_Hex.StreetLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                    End If

                    If m_Hex.m_NWp.StreetLines(eLineType.rechts) Is Nothing = False Then
                        If m_Hex.m_NWp.StreetLines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_NWp.StreetLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._end)
                    End If
                    If m_Hex.m_Np.StreetLines(eLineType.mitte) Is Nothing = False Then
                        If m_Hex.m_Np.StreetLines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_Np.StreetLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._end)
                    End If
                    If m_Hex.m_NOp.StreetLines(eLineType.links) Is Nothing = False Then
                        If m_Hex.m_NOp.StreetLines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_NOp.StreetLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._end)
                    End If
                Else
                    ' End point: this curve moves itself first, then each case below moves the
                    ' matching curves of the neighbour it leads into.
                    MovePoint(X, Y, zoom, ePunktType._ohne)
                    Select Case m_LineType
                        ' Leading SW: the NW neighbour's mitte curve and the NW curve of the SW
                        ' neighbour's rechts line move their end points here. The three curves of
                        ' the SW neighbour start here and move their start points.
                        Case eLineType.links
                            If m_Hex.m_NWp.StreetLines(eLineType.mitte) Is Nothing = False Then
                                If m_Hex.m_NWp.StreetLines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_NWp.StreetLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._end)
                            End If
                            ' Both the SW neighbour and that neighbour's NW neighbour are checked
                            ' against nullHex before use, because at the map edge they can be the
                            ' placeholder.
                            If m_Hex.m_SWp Is Projekt.nullHex = False Then
                                If m_Hex.m_SWp.m_NWp Is Projekt.nullHex = False Then
                                    If m_Hex.m_SWp.m_NWp.StreetLines(eLineType.rechts) Is Nothing = False Then
                                        If m_Hex.m_SWp.m_NWp.StreetLines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_SWp.m_NWp.StreetLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._end)
                                    End If
                                End If
                                If m_Hex.m_SWp.StreetLines(eLineType.links) Is Nothing = False Then
                                    If m_Hex.m_SWp.StreetLines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_SWp.StreetLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                                If m_Hex.m_SWp.StreetLines(eLineType.mitte) Is Nothing = False Then
                                    If m_Hex.m_SWp.StreetLines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_SWp.StreetLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                                If m_Hex.m_SWp.StreetLines(eLineType.rechts) Is Nothing = False Then
                                    If m_Hex.m_SWp.StreetLines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_SWp.StreetLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                            End If
                        ' Leading S: the SW and SO neighbours' curves that end here are moved, and
                        ' the start points of all three curves in the S neighbour follow.
                        Case eLineType.mitte
                            If m_Hex.m_SWp.StreetLines(eLineType.rechts) Is Nothing = False Then
                                If m_Hex.m_SWp.StreetLines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_SWp.StreetLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._end)
                            End If
                            If m_Hex.m_SOp.StreetLines(eLineType.links) Is Nothing = False Then
                                If m_Hex.m_SOp.StreetLines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_SOp.StreetLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._end)
                            End If
                            If m_Hex.m_Sp.StreetLines(eLineType.links) Is Nothing = False Then
                                If m_Hex.m_Sp.StreetLines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_Sp.StreetLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                            End If
                            If m_Hex.m_Sp.StreetLines(eLineType.mitte) Is Nothing = False Then
                                If m_Hex.m_Sp.StreetLines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_Sp.StreetLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                            End If
                            If m_Hex.m_Sp.StreetLines(eLineType.rechts) Is Nothing = False Then
                                If m_Hex.m_Sp.StreetLines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_Sp.StreetLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                            End If
                        ' Leading SO: this mirrors the links case through the NO neighbour and the
                        ' SO neighbour's NO neighbour.
                        Case eLineType.rechts
                            If m_Hex.m_NOp.StreetLines(eLineType.mitte) Is Nothing = False Then
                                If m_Hex.m_NOp.StreetLines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_NOp.StreetLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._end)
                            End If
                            If m_Hex.m_SOp Is Projekt.nullHex = False Then
                                If m_Hex.m_SOp.m_NOp Is Projekt.nullHex = False Then
                                    If m_Hex.m_SOp.m_NOp.StreetLines(eLineType.links) Is Nothing = False Then
                                        If m_Hex.m_SOp.m_NOp.StreetLines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_SOp.m_NOp.StreetLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._end)
                                    End If
                                End If
                                If m_Hex.m_SOp.StreetLines(eLineType.links) Is Nothing = False Then
                                    If m_Hex.m_SOp.StreetLines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_SOp.StreetLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                                If m_Hex.m_SOp.StreetLines(eLineType.mitte) Is Nothing = False Then
                                    If m_Hex.m_SOp.StreetLines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_SOp.StreetLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                                If m_Hex.m_SOp.StreetLines(eLineType.rechts) Is Nothing = False Then
                                    If m_Hex.m_SOp.StreetLines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_SOp.StreetLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                            End If
                    End Select
                End If
            Else
                ' Inner points are not shared with other curves, so only this curve changes.
                MovePoint(X, Y, zoom, ePunktType._ohne)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same joining rules as MoveStreetLine, applied to the hexes' Street2Lines instead of
    ''' StreetLines, so the two sets of street curves are dragged independently.
    ''' </summary>
    Public Sub MoveStreet2Line(ByVal X As Single, ByVal Y As Single, zoom As Single)
        If bIstStreet Then
            If bStartOderEndPunktSelected Then
                If bStartPunktSelected Then
                    If m_Hex.Street2Lines(eLineType.rechts) Is Nothing = False Then
                        If m_Hex.Street2Lines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.Street2Lines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                    End If
                    If m_Hex.Street2Lines(eLineType.mitte) Is Nothing = False Then
                        If m_Hex.Street2Lines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.Street2Lines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                    End If
                    If m_Hex.Street2Lines(eLineType.links) Is Nothing = False Then
                        If m_Hex.Street2Lines(eLineType.links).oStreet Is m_oStreet Then m_Hex.Street2Lines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                    End If

                    If m_Hex.m_NWp.Street2Lines(eLineType.rechts) Is Nothing = False Then
                        If m_Hex.m_NWp.Street2Lines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_NWp.Street2Lines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._end)
                    End If
                    If m_Hex.m_Np.Street2Lines(eLineType.mitte) Is Nothing = False Then
                        If m_Hex.m_Np.Street2Lines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_Np.Street2Lines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._end)
                    End If
                    If m_Hex.m_NOp.Street2Lines(eLineType.links) Is Nothing = False Then
                        If m_Hex.m_NOp.Street2Lines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_NOp.Street2Lines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._end)
                    End If
                Else
                    MovePoint(X, Y, zoom, ePunktType._ohne)
                    Select Case m_LineType
                        Case eLineType.links
                            If m_Hex.m_NWp.Street2Lines(eLineType.mitte) Is Nothing = False Then
                                If m_Hex.m_NWp.Street2Lines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_NWp.Street2Lines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._end)
                            End If
                            If m_Hex.m_SWp Is Projekt.nullHex = False Then
                                If m_Hex.m_SWp.m_NWp Is Projekt.nullHex = False Then
                                    If m_Hex.m_SWp.m_NWp.Street2Lines(eLineType.rechts) Is Nothing = False Then
                                        If m_Hex.m_SWp.m_NWp.Street2Lines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_SWp.m_NWp.Street2Lines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._end)
                                    End If
                                End If
                                If m_Hex.m_SWp.Street2Lines(eLineType.links) Is Nothing = False Then
                                    If m_Hex.m_SWp.Street2Lines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_SWp.Street2Lines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                                If m_Hex.m_SWp.Street2Lines(eLineType.mitte) Is Nothing = False Then
                                    If m_Hex.m_SWp.Street2Lines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_SWp.Street2Lines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                                If m_Hex.m_SWp.Street2Lines(eLineType.rechts) Is Nothing = False Then
                                    If m_Hex.m_SWp.Street2Lines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_SWp.Street2Lines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                            End If
                        Case eLineType.mitte
                            If m_Hex.m_SWp.Street2Lines(eLineType.rechts) Is Nothing = False Then
                                If m_Hex.m_SWp.Street2Lines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_SWp.Street2Lines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._end)
                            End If
                            If m_Hex.m_SOp.Street2Lines(eLineType.links) Is Nothing = False Then
                                If m_Hex.m_SOp.Street2Lines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_SOp.Street2Lines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._end)
                            End If
                            If m_Hex.m_Sp.Street2Lines(eLineType.links) Is Nothing = False Then
                                If m_Hex.m_Sp.Street2Lines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_Sp.Street2Lines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                            End If
                            If m_Hex.m_Sp.Street2Lines(eLineType.mitte) Is Nothing = False Then
                                If m_Hex.m_Sp.Street2Lines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_Sp.Street2Lines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                            End If
                            If m_Hex.m_Sp.Street2Lines(eLineType.rechts) Is Nothing = False Then
                                If m_Hex.m_Sp.Street2Lines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_Sp.Street2Lines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                            End If
                        Case eLineType.rechts
                            If m_Hex.m_NOp.Street2Lines(eLineType.mitte) Is Nothing = False Then
                                If m_Hex.m_NOp.Street2Lines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_NOp.Street2Lines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._end)
                            End If
                            If m_Hex.m_SOp Is Projekt.nullHex = False Then
                                If m_Hex.m_SOp.m_NOp Is Projekt.nullHex = False Then
                                    If m_Hex.m_SOp.m_NOp.Street2Lines(eLineType.links) Is Nothing = False Then
                                        If m_Hex.m_SOp.m_NOp.Street2Lines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_SOp.m_NOp.Street2Lines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._end)
                                    End If
                                End If
                                If m_Hex.m_SOp.Street2Lines(eLineType.links) Is Nothing = False Then
                                    If m_Hex.m_SOp.Street2Lines(eLineType.links).oStreet Is m_oStreet Then m_Hex.m_SOp.Street2Lines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                                If m_Hex.m_SOp.Street2Lines(eLineType.mitte) Is Nothing = False Then
                                    If m_Hex.m_SOp.Street2Lines(eLineType.mitte).oStreet Is m_oStreet Then m_Hex.m_SOp.Street2Lines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                                If m_Hex.m_SOp.Street2Lines(eLineType.rechts) Is Nothing = False Then
                                    If m_Hex.m_SOp.Street2Lines(eLineType.rechts).oStreet Is m_oStreet Then m_Hex.m_SOp.Street2Lines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                                End If
                            End If
                    End Select
                End If
            Else
                MovePoint(X, Y, zoom, ePunktType._ohne)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drags the selected point of a hexside curve, then moves the end points of neighbouring
    ''' hexside curves that hold the same terrain object. Unlike the street version it moves this
    ''' curve unconditionally and has no start-point branch that touches its own hex's other curves.
    ''' Which neighbours follow depends on the line type and on which end moved. For example, a
    ''' links curve's start is joined to the NW neighbour's mitte end and rechts start.
    ''' </summary>
    Public Sub MoveHexSideLine(ByVal X As Single, ByVal Y As Single, zoom As Single)
        MovePoint(X, Y, zoom, ePunktType._ohne)
        If bStartOderEndPunktSelected Then
            Select Case m_LineType
                Case eLineType.links
                    If bStartPunktSelected Then
                        If m_Hex.m_NWp.HexsideLines(eLineType.mitte) Is Nothing = False Then
                            If m_Hex.m_NWp.HexsideLines(eLineType.mitte).oHexside Is m_oHexside Then m_Hex.m_NWp.HexsideLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._end)
                        End If
                        If m_Hex.m_NWp.HexsideLines(eLineType.rechts) Is Nothing = False Then
                            If m_Hex.m_NWp.HexsideLines(eLineType.rechts).oHexside Is m_oHexside Then m_Hex.m_NWp.HexsideLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                        End If
                    Else
                        If m_Hex.m_SWp.HexsideLines(eLineType.rechts) Is Nothing = False Then
                            If m_Hex.m_SWp.HexsideLines(eLineType.rechts).oHexside Is m_oHexside Then m_Hex.m_SWp.HexsideLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._end)
                        End If
                        If m_Hex.HexsideLines(eLineType.mitte) Is Nothing = False Then
                            If m_Hex.HexsideLines(eLineType.mitte).oHexside Is m_oHexside Then m_Hex.HexsideLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                        End If
                    End If
                ' For mitte, the start meets the SW neighbour's rechts end and this hex's links
                ' end. The end meets the SO neighbour's links start and this hex's rechts start.
                Case eLineType.mitte
                    If bStartPunktSelected Then
                        If m_Hex.m_SWp.HexsideLines(eLineType.rechts) Is Nothing = False Then
                            If m_Hex.m_SWp.HexsideLines(eLineType.rechts).oHexside Is m_oHexside Then m_Hex.m_SWp.HexsideLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._end)
                        End If
                        If m_Hex.HexsideLines(eLineType.links) Is Nothing = False Then
                            If m_Hex.HexsideLines(eLineType.links).oHexside Is m_oHexside Then m_Hex.HexsideLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._end)
                        End If
                    Else
                        If m_Hex.m_SOp.HexsideLines(eLineType.links) Is Nothing = False Then
                            If m_Hex.m_SOp.HexsideLines(eLineType.links).oHexside Is m_oHexside Then m_Hex.m_SOp.HexsideLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                        End If
                        If m_Hex.HexsideLines(eLineType.rechts) Is Nothing = False Then
                            If m_Hex.HexsideLines(eLineType.rechts).oHexside Is m_oHexside Then m_Hex.HexsideLines(eLineType.rechts).MovePoint(X, Y, zoom, ePunktType._start)
                        End If
                    End If
                ' For rechts, the start meets the SO neighbour's links start and this hex's mitte
                ' end. The end meets the NO neighbour's links end and its mitte start.
                Case eLineType.rechts
                    If bStartPunktSelected Then
                        If m_Hex.m_SOp.HexsideLines(eLineType.links) Is Nothing = False Then
                            If m_Hex.m_SOp.HexsideLines(eLineType.links).oHexside Is m_oHexside Then m_Hex.m_SOp.HexsideLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._start)
                        End If
                        If m_Hex.HexsideLines(eLineType.mitte) Is Nothing = False Then
                            If m_Hex.HexsideLines(eLineType.mitte).oHexside Is m_oHexside Then m_Hex.HexsideLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._end)
                        End If
                    Else
                        If m_Hex.m_NOp.HexsideLines(eLineType.links) Is Nothing = False Then
                            If m_Hex.m_NOp.HexsideLines(eLineType.links).oHexside Is m_oHexside Then m_Hex.m_NOp.HexsideLines(eLineType.links).MovePoint(X, Y, zoom, ePunktType._end)
                        End If
                        If m_Hex.m_NOp.HexsideLines(eLineType.mitte) Is Nothing = False Then
                            If m_Hex.m_NOp.HexsideLines(eLineType.mitte).oHexside Is m_oHexside Then m_Hex.m_NOp.HexsideLines(eLineType.mitte).MovePoint(X, Y, zoom, ePunktType._start)
                        End If
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new point just before the last picked point, at that point's coordinates minus 20
    ''' in each axis, with the sign dropped. For example, (50,10) gives (30,10), because |10 − 20| =
    ''' 10. The condition nLastSelectedPoint &gt; 0 means a start-point pick never inserts.
    ''' </summary>
    Public Sub add()
        If nLastSelectedPoint > 0 Then
            Dim pt As New PointF, nP As Integer
            nP = (nLastSelectedPoint)

            pt.X = Math.Abs(m_pointsArray(nP).X - 20)
            pt.Y = Math.Abs(m_pointsArray(nP).Y - 20)
            addPoint(pt, nP)
        End If
    End Sub
    ''' <summary>
    ''' Builds an array one longer and copies the old points in order into it, leaving slot at for
    ''' p, so the old point at that index and those after it each move up one. It then copies the
    ''' result back into a resized m_pointsArray. A current selection index is raised by one
    ''' wherever it lies. The path is not rebuilt here.
    ''' </summary>
    Private Sub addPoint(ByVal p As PointF, ByVal at As Integer)
        Dim ash(UBound(m_pointsArray) + 1) As PointF, i As Integer, j As Integer
        j = 0
        For i = 0 To UBound(ash)
            If i <> at Then
                ash(i).X = m_pointsArray(j).X
                ash(i).Y = m_pointsArray(j).Y
                j += 1
            Else
                ash(i).X = p.X
                ash(i).Y = p.Y
            End If
        Next i
        ReDim m_pointsArray(UBound(ash))
        For i = 0 To UBound(m_pointsArray)
            m_pointsArray(i).X = ash(i).X
            m_pointsArray(i).Y = ash(i).Y
        Next i
        If nSelctedPoint > -1 Then nSelctedPoint += 1
    End Sub
    ''' <summary>
    ''' Number of control points: 4 after construction, one more after each add().
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Count = UBound(m_pointsArray) + 1
        End Get
    End Property
    Private m_bSelected As Boolean
    ''' <summary>
    ''' Setting False also drops the selected point, so Draw shows no handles and the next move
    ''' needs a new selectPoint.
    ''' </summary>
    Public Property bSelected() As Boolean
        Set(ByVal Value As Boolean)
            m_bSelected = Value
            If Value = False Then nSelctedPoint = -1
        End Set
        Get
            bSelected = m_bSelected
        End Get
    End Property
    ''' <summary>
    ''' Scales every point by verändern about the origin and then shifts it, in that order. Factor 2
    ''' with shift (5,0) turns (10,20) into (25,40). The path is rebuilt without widening, so
    ''' selectLine again tests the bare curve.
    ''' </summary>
    Public Sub GrößeÄndern(ByVal verändern As Single, ByVal shiftX As Single, ByVal shiftY As Single)
        Dim a As Integer
        For a = 0 To UBound(m_pointsArray)
            m_pointsArray(a).X *= verändern
            m_pointsArray(a).Y *= verändern
            m_pointsArray(a).X += shiftX
            m_pointsArray(a).Y += shiftY
        Next a
        m_Path.Reset()
        m_Path.AddCurve(m_pointsArray)
    End Sub
End Class
