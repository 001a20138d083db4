' A serializable overlay that draws a text item's name around a stored center point, rotated by an
' integer angle, and lets the user hit-test and drag it. Draw measures the text when the rectangle
' width is zero, paints it inside a saved and restored rotated graphics state, and rebuilds a
' rotated hit region whenever the angle or position has changed. The hit test stores the click's
' offset from the center in ShiftPoint, which MoveTextOverlay subtracts so the text keeps its grab
' point while dragged.
Imports vb = Microsoft.VisualBasic
Imports vdraw = System.Drawing

<Serializable()> _
Public Class clsTextOverlay
    Inherits vItem
    Implements vInterface.vOverlay
    Public vText As clsText
    ''' <summary>
    ''' Matrix and region are not serialized; Draw recreates them when the stale flag is set.
    ''' </summary>
    <NonSerialized()> Private m_Matrix As Drawing2D.Matrix
    <NonSerialized()> Private m_Region As Region
    ''' <summary>
    ''' True while the rotated hit region no longer matches the angle or position; Draw rebuilds the
    ''' region and clears it.
    ''' </summary>
    Private m_bNeuerWinkel As Boolean

    ''' <summary>
    ''' Center of the text in unzoomed coordinates; m_rect is kept centered on this point.
    ''' </summary>
    Private m_Position As New PointF
    <System.Runtime.Serialization.OnDeserialized()> _
    Private Sub AfterDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Forces the next Draw to rebuild the region, which is not restored by deserialization.
        m_bNeuerWinkel = True
    End Sub

    Public ReadOnly Property vParent() As vItem Implements vInterface.vOverlay.vParent
        Get
            Return vText.g
        End Get
    End Property
    Public Sub New(ByRef vp As vItem)
        vText = vp
    End Sub
    Public Overrides Function CopyMe() As vItem
    End Function

#Region "*** zur Verschiebung des Textes ***"
    Public Property PositionX() As Single
        Get
            Return m_Position.X
        End Get
        Set(ByVal Value As Single)
            m_Position.X = Value
        End Set
    End Property
    Public Property PositionY() As Single
        Get
            Return m_Position.Y
        End Get
        Set(ByVal Value As Single)
            m_Position.Y = Value
        End Set
    End Property
    ''' <summary>
    ''' Unrotated text is tested against m_rect, rotated text against the region, but only when the
    ''' region is current, so rotated text reports no hit until it has been drawn after its last
    ''' change.
    ''' </summary>
    Public Function istPunktImRechteck(ByVal x As Single, ByVal y As Single) As Boolean
        If m_Winkel = 0 Then
            If m_rect.Contains(x, y) Then
                ShiftPoint.X = x - m_Position.X
                ShiftPoint.Y = y - m_Position.Y
                Return True
            End If
        Else
            If m_bNeuerWinkel = False Then
                If m_Region.IsVisible(x, y) Then
                    ShiftPoint.X = x - m_Position.X
                    ShiftPoint.Y = y - m_Position.Y
                    Return True
                End If
            End If
        End If
        Return False
    End Function
    Public Sub MoveTextOverlay(ByVal X As Single, ByVal Y As Single, ByVal zoom As Single, Optional ByVal nP As ePunktType = ePunktType._ohne)
        ' Example: zoom 2, X 200 and ShiftPoint.X 5 give a center X of 95.
        m_Position.X = (X * (1 / zoom)) - ShiftPoint.X
        m_Position.Y = (Y * (1 / zoom)) - ShiftPoint.Y
        m_rect.X = m_Position.X - (m_rect.Width / 2)
        m_rect.Y = m_Position.Y - (m_rect.Height / 2)
        ' Any nonzero angle counts as rotated; the region was built at the old position and must
        ' be rebuilt.
        If m_Winkel Then m_bNeuerWinkel = True
    End Sub
#End Region

#Region "*** zum Zeichnen des Textes ***"
    Public Sub DrawHighlited(ByRef gr As Graphics)
        Dim gs As Drawing2D.GraphicsState = gr.Save()
        ' Drawing around the origin at the center makes the rotation pivot on the text's center.
        gr.TranslateTransform(m_Position.X, m_Position.Y)
        gr.RotateTransform(m_Winkel)
        gr.DrawRectangle(HighLightRedPen, -m_rect.Width / 2, -m_rect.Height / 2, m_rect.Width, m_rect.Height)
        gr.Restore(gs)
    End Sub
    Public Sub DrawAktiv(ByRef gr As Graphics)
        Dim gs As Drawing2D.GraphicsState = gr.Save()
        gr.TranslateTransform(m_Position.X, m_Position.Y)
        gr.RotateTransform(m_Winkel)
        gr.DrawRectangle(HighLightDarkRedPen, -m_rect.Width / 2, -m_rect.Height / 2, m_rect.Width, m_rect.Height)
        gr.Restore(gs)
    End Sub
    Public Overrides Sub Draw(ByRef gr As Graphics)
        ' Zero width means the text has not been measured yet or was reset by vGrößeÄndern.
        If m_rect.Width = 0 Then
            Me.Size = gr.MeasureString(Trim(vText.sName), vText.TextFont)
            m_rect.X = m_Position.X - (m_rect.Width / 2)
            m_rect.Y = m_Position.Y - (m_rect.Height / 2)
            If m_Winkel Then m_bNeuerWinkel = True
        End If
        Dim gs As Drawing2D.GraphicsState = gr.Save()
        gr.TranslateTransform(m_Position.X, m_Position.Y)
        gr.RotateTransform(m_Winkel)
        Dim sf As Drawing.StringFormat = Drawing.StringFormat.GenericTypographic
        sf.Alignment = Me.vText.Format
        ' Alignment picks the anchor: Near draws from the rectangle's top-left, Center from its
        ' center, Far from its bottom-right, all in rotated space.
        Select Case Me.vText.Format
            Case Drawing.StringAlignment.Near
                sf.LineAlignment = Drawing.StringAlignment.Near
                gr.DrawString(Me.vText.sName, Me.vText.TextFont, Me.vText.m_Brush(Projekt.nTransparentLevel), -m_rect.Width / 2, -m_rect.Height / 2, sf)
            Case Drawing.StringAlignment.Center
                sf.LineAlignment = Drawing.StringAlignment.Center
                gr.DrawString(Me.vText.sName, Me.vText.TextFont, Me.vText.m_Brush(Projekt.nTransparentLevel), 0, 0, sf)
            Case Drawing.StringAlignment.Far
                sf.LineAlignment = Drawing.StringAlignment.Far
                gr.DrawString(Me.vText.sName, Me.vText.TextFont, Me.vText.m_Brush(Projekt.nTransparentLevel), m_rect.Width / 2, m_rect.Height / 2, sf)
        End Select
        gr.Restore(gs)
        If m_bNeuerWinkel = True Then
            If m_Matrix Is Nothing Then
                m_Matrix = New Drawing2D.Matrix
            End If
            If m_Region Is Nothing Then
                m_Region = New Drawing.Region
            End If
            m_Matrix.Reset()
            ' The region is m_rect rotated about the center, matching the outline drawn by
            ' DrawHighlited and DrawAktiv.
            m_Matrix.RotateAt(m_Winkel, m_Position)
            m_Region.MakeEmpty()
            m_Region.Union(m_rect)
            m_Region.Transform(m_Matrix)
            m_bNeuerWinkel = False
        End If
    End Sub
#End Region

#Region "*** ScaleInv und RotationAT- Interface ***"
    Private m_Winkel As Integer
    Public Property vWinkel() As Integer Implements vInterface.vOverlay.vWinkel
        Get
            Return Me.m_Winkel
        End Get
        Set(ByVal Value As Integer)
            ' Only an actual change of angle marks the hit region stale.
            If Value <> m_Winkel Then m_bNeuerWinkel = True
            m_Winkel = Value
        End Set
    End Property
    Public Property vPercent() As Integer Implements vInterface.vOverlay.vPercent
        Get
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Public Function vGrößeÄndern(ByVal veränderung As Single, ByVal shiftX As Single, ByVal shiftY As Single) As Boolean Implements vInterface.vOverlay.vGrößeÄndern
        ' Example: center (10, 20), factor 2 and shift (5, 0) give (25, 40); the result reports
        ' whether Projekt.bOnBoardPoint accepts the new center.
        m_Position.X = (m_Position.X * veränderung)
        m_Position.Y = (m_Position.Y * veränderung)
        m_Position.X = m_Position.X + shiftX
        m_Position.Y = m_Position.Y + shiftY
        ' Zero width makes the next Draw re-measure and re-center the rectangle.
        m_rect.Width = 0
        Return Projekt.bOnBoardPoint(m_Position.X, m_Position.Y)
    End Function
#End Region

End Class
