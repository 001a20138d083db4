' A closed polygon shape held as an array of PointF corners, with a cached bounding box (top,
' left, width, height) that most changing methods refresh through MakeBounds. Corners can be
' written to and read from an ampersand-separated string, filled or outlined on a Graphics, and
' hit-tested by interior and by small square handles. A caller picks a corner with selectPoint and
' can then move, insert or delete corners relative to it. Mirroring and rotation work around the
' center of the cached box, so that box must be current before they run. The shape-selected flag
' and the selected corner index (-1 for none) are shared by drawing, hit testing and the editing
' methods.
Option Compare Text

Imports System.Drawing.Drawing2D

'clsPolygon ist eine Polygonfigur. Ein PolyLine wird aus Polygonen aufgebaut
<Serializable()> Public Class clsPolygon
    'Formgröße
    Dim m_bSelected As Boolean
    ''' <summary>
    ''' Index of the selected corner, or -1 for none; read by handle drawing, the start/end
    ''' properties, MovePoint, PunktHinzufügen and PunktLöschen.
    ''' </summary>
    Dim nSelctedPoint As Integer
    ''' <summary>
    ''' Cached bounding box, valid only after MakeBounds has run; New leaves it all zero.
    ''' </summary>
    Dim m_Top, m_Left, m_Width, m_Height As Single
    Dim m_pointsArray() As PointF
    ''' <summary>
    ''' Side length of the square handle centered on each corner; selectPoint hard-codes half of it
    ''' as 0.9.
    ''' </summary>
    Const KreisGröße As Single = 1.8F

    Sub New()
        ' Four corners, all at the origin, none of them selected.
        ReDim m_pointsArray(3)
        nSelctedPoint = -1
    End Sub

    ''' <summary>
    ''' Order matters: MakeHeigth and MakeWidth subtract m_Top and m_Left, so those two must be
    ''' computed first.
    ''' </summary>
    Private Sub MakeBounds()
        m_Top = MakeTop()
        m_Left = MakeLeft()
        m_Height = MakeHeigth()
        m_Width = MakeWidth()
    End Sub

    Private Function MakeTop() As Single
        Dim f As Single
        Dim i As Integer
        ' Minimum search seeded with a large value; for corner Y values 5, 2, 9 the result is 2.
        f = 100000000
        For i = 0 To UBound(m_pointsArray)
            If m_pointsArray(i).Y < f Then f = m_pointsArray(i).Y
        Next
        Return f
    End Function

    Private Function MakeLeft() As Single
        Dim f As Single
        Dim i As Integer
        f = 100000000
        For i = 0 To UBound(m_pointsArray)
            If m_pointsArray(i).X < f Then f = m_pointsArray(i).X
        Next
        Return f
    End Function

    Private Function MakeHeigth() As Single
        Dim f As Single
        Dim i As Integer
        f = -100000000
        For i = 0 To UBound(m_pointsArray)
            If m_pointsArray(i).Y > f Then f = m_pointsArray(i).Y
        Next
        ' Height is max Y minus the already computed top; Y values 2, 5, 9 give 9 - 2 = 7.
        Return (f - m_Top)
    End Function

    Private Function MakeWidth() As Single
        Dim f As Single
        Dim i As Integer
        f = -100000000
        For i = 0 To UBound(m_pointsArray)
            If m_pointsArray(i).X > f Then f = m_pointsArray(i).X
        Next
        Return (f - m_Left)
    End Function


    Public ReadOnly Property Top() As Single
        Get
            Return m_Top
        End Get
    End Property

    Public ReadOnly Property Left() As Single
        Get
            Return m_Left
        End Get
    End Property

    Public ReadOnly Property Width() As Single
        Get
            Return m_Width
        End Get
    End Property

    Public ReadOnly Property Height() As Single
        Get
            Return m_Height
        End Get
    End Property

    ''' <summary>
    ''' Each corner becomes "X&amp;Y&amp;" via Str, which puts a leading space before non-negative
    ''' numbers, so (1,2),(3,4) gives " 1&amp; 2&amp; 3&amp; 4&amp;" with a trailing separator.
    ''' </summary>
    Public Function getStringValue() As String
        Dim i As Integer
        Dim s As String
        For i = 0 To UBound(m_pointsArray)
            s = s + Str(m_pointsArray(i).X) + "&" + Str(m_pointsArray(i).Y) + "&"
        Next
        Return s
    End Function

    Public Sub setStringValue(ByVal sValue As String)
        Dim sPoints() As String
        Dim i As Integer
        Dim ctr As Integer
        ' The trailing "&" leaves an empty last part, so n points give 2n+1 parts; " 1& 2& 3& 4&"
        ' has UBound 4, the array is sized to upper bound 4/2 - 1 = 1, and the loop skips the
        ' empty last part.
        sPoints = Split(sValue, "&")
        ReDim m_pointsArray(CInt(UBound(sPoints) / 2) - 1)
        For i = 0 To UBound(sPoints) - 1
            ' Parts alternate: when gerade(i) holds the part is stored as X, otherwise as Y and
            ' only then does ctr move to the next corner.
            If (gerade(i)) Then
                m_pointsArray(ctr).X = Val(sPoints(i))
            Else
                m_pointsArray(ctr).Y = Val(sPoints(i))
                ctr = ctr + 1
            End If
        Next
        MakeBounds()
    End Sub


    ''' <summary>
    ''' Corners are filled in array order, so where a corner is inserted changes the outline.
    ''' </summary>
    Public Sub Draw(ByRef gr As System.Drawing.Graphics, ByRef br As SolidBrush)
        gr.FillPolygon(br, m_pointsArray)
    End Sub

    ''' <summary>
    ''' The outline is always drawn; handles appear only while the shape is selected, with the
    ''' selected corner in the highlight pen and all others in DrawPen.
    ''' </summary>
    Public Sub DrawHighlited(ByRef gr As System.Drawing.Graphics)
        Dim i As Integer
        Dim ri As Single
        ri = KreisGröße
        Dim rc As New RectangleF(0, 0, ri, ri)
        gr.DrawPolygon(LayoutHighLightPen, m_pointsArray)
        If m_bSelected Then
            For i = 0 To UBound(m_pointsArray)
                rc.X = m_pointsArray(i).X - ri / 2
                rc.Y = m_pointsArray(i).Y - ri / 2
                If i = nSelctedPoint Then
                    gr.DrawEllipse(LayoutHighLightPen, rc)
                Else
                    gr.DrawEllipse(DrawPen, rc)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Interior first via GraphicsPath.IsVisible; for a selected shape the handle squares also
    ''' count, so a click just outside a corner still hits.
    ''' </summary>
    Public Function Contains(ByVal X As Single, ByVal Y As Single) As Boolean
        Dim i As Integer
        Dim ri As Single
        ri = KreisGröße
        Dim rc As New RectangleF(0, 0, ri, ri)
        'Hit Test am Poligon
        Using p As New System.Drawing.Drawing2D.GraphicsPath
            p.StartFigure()
            p.AddPolygon(m_pointsArray)
            If p.IsVisible(X, Y) Then
                Return True
            End If
        End Using
        'Hit Test am Ecken selektierter Poligone
        If m_bSelected Then
            For i = 0 To UBound(m_pointsArray)
                rc.X = m_pointsArray(i).X - ri / 2
                rc.Y = m_pointsArray(i).Y - ri / 2
                If rc.Contains(X, Y) Then Return True
            Next
        End If
        Return False
    End Function


    ''' <summary>
    ''' Returns on the first corner, by index, whose handle square contains the point; pOffset
    ''' receives click minus corner so a drag can keep that distance. A miss leaves the current
    ''' selection unchanged.
    ''' </summary>
    Public Function selectPoint(ByVal x As Single, ByVal y As Single, ByRef pOffset As PointF) As Boolean
        Dim i As Integer
        Dim rc As New RectangleF(0, 0, KreisGröße, KreisGröße)
        For i = 0 To UBound(m_pointsArray)
            rc.X = m_pointsArray(i).X - 0.9F
            rc.Y = m_pointsArray(i).Y - 0.9F
            If rc.Contains(x, y) Then
                nSelctedPoint = i
                pOffset.X = x - m_pointsArray(i).X
                pOffset.Y = y - m_pointsArray(i).Y
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub deselectPoint()
        nSelctedPoint = -1
    End Sub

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
    ''' With no selection (-1) this and the two properties below are False as long as the array
    ''' holds at least one corner.
    ''' </summary>
    Public ReadOnly Property bStartOderEndPunktSelected() As Boolean
        Get
            If nSelctedPoint = 0 Or _
            nSelctedPoint = UBound(m_pointsArray) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property bStartPunktSelected() As Boolean
        Get
            If nSelctedPoint = 0 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property bEndPunktSelected() As Boolean
        Get
            If nSelctedPoint = UBound(m_pointsArray) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property pFirstPoint() As PointF
        Get
            Return m_pointsArray(0)
        End Get
    End Property

    Public ReadOnly Property pLastPoint() As PointF
        Get
            Return m_pointsArray(UBound(m_pointsArray))
        End Get
    End Property


#Region "Funktionen"

    ''' <summary>
    ''' Reflects each X about the vertical center line: x - 2(x - mid); with Left 0 and Width 10,
    ''' mid is 5 and x = 2 becomes 8.
    ''' </summary>
    Public Sub SpiegelnV()
        Dim i As Integer
        Dim diff As Single
        Dim mid As Single
        mid = Left + Width / 2
        For i = 0 To UBound(m_pointsArray)
            diff = (m_pointsArray(i).X - mid)
            m_pointsArray(i).X = m_pointsArray(i).X - diff - diff
        Next
        MakeBounds()
    End Sub

    Public Sub SpiegelnH()
        Dim i As Integer
        Dim diff As Single
        Dim mid As Single
        ' Same reflection on Y about the horizontal center line, using the cached Top and Height.
        mid = Top + Height / 2
        For i = 0 To UBound(m_pointsArray)
            diff = (m_pointsArray(i).Y - mid)
            m_pointsArray(i).Y = m_pointsArray(i).Y - diff - diff
        Next
        MakeBounds()
    End Sub

    ''' <summary>
    ''' Each corner is passed to drehePunktUm with -90 around the center of the cached box; bounds
    ''' are rebuilt afterwards because the box changes shape.
    ''' </summary>
    Public Sub DrehenLinks()
        Dim i As Integer
        Dim mid As PointF
        mid.X = Left + Width / 2
        mid.Y = Top + Height / 2
        For i = 0 To UBound(m_pointsArray)
            m_pointsArray(i) = drehePunktUm(m_pointsArray(i), mid, -90)
        Next
        MakeBounds()
    End Sub

    Public Sub DrehenRechts()
        Dim i As Integer
        Dim mid As PointF
        mid.X = Left + Width / 2
        mid.Y = Top + Height / 2
        For i = 0 To UBound(m_pointsArray)
            m_pointsArray(i) = drehePunktUm(m_pointsArray(i), mid, 90)
        Next
        MakeBounds()
    End Sub

    ''' <summary>
    ''' p is an offset added to every corner, not a target position.
    ''' </summary>
    Public Sub Move(ByVal p As PointF)
        Dim i As Integer
        For i = 0 To UBound(m_pointsArray)
            m_pointsArray(i).X += p.X
            m_pointsArray(i).Y += p.Y
        Next
        MakeBounds()
    End Sub

    ''' <summary>
    ''' Precondition: a corner must be selected; with -1 the array index is out of range.
    ''' </summary>
    Public Sub MovePoint(ByVal X As Single, ByVal Y As Single)
        m_pointsArray(nSelctedPoint).X = X
        m_pointsArray(nSelctedPoint).Y = Y
        MakeBounds()
    End Sub

    ''' <summary>
    ''' Neighbour lookups wrap around, treating the corners as a closed ring.
    ''' </summary>
    Private Function NextIndex(ByVal i As Integer) As Integer
        If i = UBound(m_pointsArray) Then
            Return 0
        Else
            Return (i + 1)
        End If
    End Function

    Private Function LastIndex(ByVal i As Integer) As Integer
        If i = 0 Then
            Return UBound(m_pointsArray)
        Else
            Return (i - 1)
        End If
    End Function

    ''' <summary>
    ''' Adds the midpoint of an edge next to the selected corner (corner 0 if none): the previous or
    ''' next neighbour is chosen by comparing their X values against bRechts. In both branches the
    ''' selection ends on the new corner, because inserting at nSelctedPoint shifts the old corner
    ''' up one. Bounds are not rebuilt; a midpoint between two corners lies inside the existing box.
    ''' </summary>
    Public Sub PunktHinzufügen(ByVal bRechts As Boolean)
        Dim i1, i2 As Integer
        Dim p As PointF
        If nSelctedPoint = -1 Then
            nSelctedPoint = 0
        End If
        i1 = LastIndex(nSelctedPoint)
        i2 = NextIndex(nSelctedPoint)
        Dim PLast As PointF = m_pointsArray(i1)
        Dim PNext As PointF = m_pointsArray(i2)
        If bRechts Then
            If PLast.X > PNext.X Then
                p = MittelPunkt(PLast, m_pointsArray(nSelctedPoint))
                addPointAt(p, nSelctedPoint)
            Else
                p = MittelPunkt(PNext, m_pointsArray(nSelctedPoint))
                addPointAt(p, i2)
                nSelctedPoint = i2
            End If
        Else
            If PLast.X < PNext.X Then
                p = MittelPunkt(PLast, m_pointsArray(nSelctedPoint))
                addPointAt(p, nSelctedPoint)
            Else
                p = MittelPunkt(PNext, m_pointsArray(nSelctedPoint))
                addPointAt(p, i2)
                nSelctedPoint = i2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds an array one longer with p at index at and the old corners shifted up from there; at
    ''' = 2 in [A,B,C,D] gives [A,B,p,C,D].
    ''' </summary>
    Private Sub addPointAt(ByVal p As PointF, ByVal at As Integer)
        Dim i, oldCtr As Integer
        Dim temp((UBound(m_pointsArray) + 1)) As PointF
        oldCtr = 0
        For i = 0 To UBound(temp)
            If Not i = at Then
                temp(i).X = m_pointsArray(oldCtr).X
                temp(i).Y = m_pointsArray(oldCtr).Y
                oldCtr = oldCtr + 1
            Else
                temp(i).X = p.X
                temp(i).Y = p.Y
            End If
        Next
        'jetzt reconstrukieren
        ReDim m_pointsArray(UBound(temp))
        For i = 0 To UBound(m_pointsArray)
            m_pointsArray(i).X = temp(i).X
            m_pointsArray(i).Y = temp(i).Y
        Next
    End Sub

    Public Sub PunktLöschen()
        Dim i, ctr As Integer
        'mindestens 4 Punkte vorhanden sein
        If UBound(m_pointsArray) = 2 Then Exit Sub
        ' Without a selection, corner 0 is the one removed.
        If nSelctedPoint = -1 Then
            nSelctedPoint = 0
        End If
        Dim temp((UBound(m_pointsArray) - 1)) As PointF
        ctr = 0
        For i = 0 To UBound(m_pointsArray)
            If Not i = nSelctedPoint Then
                temp(ctr).X = m_pointsArray(i).X
                temp(ctr).Y = m_pointsArray(i).Y
                ctr = ctr + 1
            End If
        Next

        'jetzt reconstruieren
        ReDim m_pointsArray(UBound(temp))
        For i = 0 To UBound(m_pointsArray)
            m_pointsArray(i).X = temp(i).X
            m_pointsArray(i).Y = temp(i).Y
        Next
        MakeBounds()
        ' The old index no longer names the same corner, so the selection is cleared.
        nSelctedPoint = -1
    End Sub

#End Region

    Public ReadOnly Property Count() As Integer
        Get
            Return UBound(m_pointsArray) + 1
        End Get
    End Property

    ''' <summary>
    ''' Setting False also clears the corner selection; setting True leaves it as it was.
    ''' </summary>
    Public Property bSelected() As Boolean
        Get
            Return m_bSelected
        End Get
        Set(ByVal Value As Boolean)
            m_bSelected = Value
            If Value = False Then
                nSelctedPoint = -1
            End If
        End Set
    End Property

End Class
