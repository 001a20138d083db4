' Places a clsPicture on the map with its own position, rotation angle in degrees and scale in
' percent. Draw renders the picture rotated and scaled around the centre of m_rect. While
' m_bNeuerWinkel marks it stale, Draw also rebuilds m_Region, the transformed outline that
' istPunktImRechteck uses for hit tests. Changing angle, scale, or the position of a transformed
' picture sets that flag, so the region is correct again only after the next Draw. A hit stores
' its offset in ShiftPoint, which MovePictureOverlay subtracts so the picture keeps its grab point
' while dragged.
Option Explicit On
Option Strict On

#Region " Imports "

Imports System.Runtime.Serialization
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

#End Region '" Imports "

<Serializable()> Public Class clsPictureOverlay
  Inherits vItem
  Implements vInterface.vOverlay

#Region " Declarations "

  Public vPicture As clsPicture 'zum Speichern alle Eigenschaften der Grafik

  ''' <summary>
  ''' Not serialized; AfterDeserializing sets m_bNeuerWinkel so the next Draw creates these before a
  ''' hit test on a rotated or scaled picture reaches m_Region.
  ''' </summary>
  <NonSerialized()> Private m_Matrix As Matrix
  <NonSerialized()> Private m_Region As Region
  Private m_bNeuerWinkel As Boolean
  Private m_Winkel As Integer
  Private m_Percent As Integer
  ''' <summary>
  ''' Factor derived from m_Percent, e.g. 150 gives 1.5; it stays 0 after the constructor, but every
  ''' scaling step is skipped while m_Percent is 100.
  ''' </summary>
  Private m_fPercent As Single

#End Region '" Declarations "

#Region " Functions "

  <OnDeserialized()> _
  Private Sub AfterDeserializing(ByVal context As StreamingContext)
    m_bNeuerWinkel = True
  End Sub

  ReadOnly Property bFromSelectedHex() As Boolean
    Get
      Return vPicture.bFromSelectedHex
    End Get
  End Property

  Public ReadOnly Property vParent() As vItem Implements vInterface.vOverlay.vParent
    Get
      Return vPicture.g
    End Get
  End Property

  Sub New(ByVal vp As vItem)

    vPicture = DirectCast(vp, clsPicture)

    ' Grafik kann nur skaliert in speziellen Fällen (wenn von einem Hex ausgeschnitten), oder ein komplettes Hintergrundbild ist
    m_Percent = 100

    Select Case vPicture.PictureOverlayArt
      Case ePictureOverlayArt.Background
        Me.Height = vPicture.ImageHeight
        Me.Width = vPicture.ImageWidth

      Case ePictureOverlayArt.UnderLay, ePictureOverlayArt.TopLayer
        ' Underlay and top-layer pictures are shrunk by the magnification factor, e.g. 400 by 200
        ' pixels with factor 4 become 100 by 50; any other kind leaves the size unset.
        Me.Height = vPicture.ImageHeight / Projekt.Options.opt_BildVergrößerungsFaktor
        Me.Width = vPicture.ImageWidth / Projekt.Options.opt_BildVergrößerungsFaktor

    End Select

  End Sub

  Public Overrides Function CopyMe() As vItem
    Return Nothing
  End Function

#Region " Zeichenfunktion für die Overlay-Grafiken "

  Public Overrides Sub Draw(ByRef gr As Graphics)

    Dim grStateNow As GraphicsState = gr.Save

    'Rotation in m_rect
    Dim ptRotation As PointF
    ptRotation.X = (m_rect.X + (m_rect.Width / 2))
    ptRotation.Y = (m_rect.Y + (m_rect.Height / 2))

    ' Moving the origin to the rectangle centre makes rotation and scaling happen around it; the
    ' picture is then drawn in a rectangle centred on the origin.
    gr.TranslateTransform(m_rect.X + m_rect.Width / 2, m_rect.Y + (m_rect.Height / 2))

    If m_Winkel <> 0 Then gr.RotateTransform(CSng(m_Winkel))
    If m_Percent <> 100 Then gr.ScaleTransform(m_fPercent, m_fPercent)

    Dim r As RectangleF
    r.X = -(m_rect.Width / 2)
    r.Y = -(m_rect.Height / 2)
    r.Width = m_rect.Width
    r.Height = m_rect.Height

    vPicture.DrawPicture(gr, r)

    gr.Restore(grStateNow)

    If m_bNeuerWinkel Then
      ' Nur zur Berechnung
      If m_Matrix Is Nothing Then m_Matrix = New Matrix

      If m_Region Is Nothing Then m_Region = New Region

      m_Region.MakeEmpty()
      ' The region is built in the untransformed coordinates of m_rect, which are the coordinates
      ' istPunktImRechteck receives, after the graphics state was restored.
      m_Region.Union(m_rect)

      ' Bereich zum schnelleren Finden
      If m_Winkel <> 0 Then
        m_Matrix.Reset()
        m_Matrix.RotateAt(m_Winkel, ptRotation)

        m_Region.Transform(m_Matrix)
      End If

      If m_Percent <> 100 Then
        m_Matrix.Reset()
        ' The net effect is scaling about the centre c: a point p maps to (p + c/f - c) * f, so
        ' the centre stays put, e.g. c=100 and f=2 give (100+50-100)*2 = 100.
        m_Matrix.Translate(-ptRotation.X, -ptRotation.Y)
        m_Matrix.Scale(m_fPercent, m_fPercent, MatrixOrder.Append)
        m_Matrix.Translate(ptRotation.X / m_fPercent, ptRotation.Y / m_fPercent)

        m_Region.Transform(m_Matrix)
      End If
      m_bNeuerWinkel = False
    End If
  End Sub

  Public Function istPunktImRechteck(ByVal x As Single, ByVal y As Single) As Boolean
    If m_Winkel = 0 And m_Percent = 100 Then
      If m_rect.Contains(x, y) Then
        ShiftPoint.X = x - m_rect.X
        ShiftPoint.Y = y - m_rect.Y

        Return True
      End If
      Return False
    Else
      ' Nur zur Berechnung
      If Not m_bNeuerWinkel Then
        If m_Region.IsVisible(x, y) Then
          ShiftPoint.X = x - m_rect.X
          ShiftPoint.Y = y - m_rect.Y

          Return True
        End If
        Return False
      Else
        ' A rotated or scaled picture whose region is stale cannot be hit until Draw rebuilds the
        ' region.
        Return False
        'Wenn Region noch nicht erstellt wurde, dann kann auch nicht angeklickt werden
      End If
    End If
  End Function

  Public Sub MovePictureOverlay(ByVal X As Single, ByVal Y As Single, ByVal zoom As Single, Optional ByVal nP As ePunktType = ePunktType._ohne)
    ' Example: mouse X 300 at zoom 2 with a grab offset of 20 gives m_rect.X = 150 - 20 = 130.
    m_rect.X = X * (1 / zoom) - ShiftPoint.X
    m_rect.Y = Y * (1 / zoom) - ShiftPoint.Y

    If m_Winkel <> 0 Or m_Percent <> 100 Then
      ' Wenn Bild gedreht oder gezoomt ist, so wird eine neue Region benötigt
      m_bNeuerWinkel = True
    End If
  End Sub

#End Region

#Region " Zeichenfunktion für die Overlay-Hervorhebungen "

  Sub DrawAktiv(ByRef gr As Graphics)
    Dim grStateNow As GraphicsState = gr.Save
    ' Uses the same transform as Draw, so the outline matches the rotated and scaled picture.
    gr.TranslateTransform(m_rect.X + m_rect.Width / 2, m_rect.Y + (m_rect.Height / 2))

    If m_Winkel <> 0 Then gr.RotateTransform(CSng(m_Winkel))
    If m_Percent <> 100 Then gr.ScaleTransform(m_fPercent, m_fPercent)

    gr.DrawRectangle(HighLightDarkRedPen, (-m_rect.Width / 2), -(m_rect.Height / 2), m_rect.Width, m_rect.Height)
    gr.Restore(grStateNow)
  End Sub

  Sub DrawHighlited(ByRef gr As Graphics)
    Dim grStateNow As GraphicsState = gr.Save

    gr.TranslateTransform(m_rect.X + m_rect.Width / 2, m_rect.Y + (m_rect.Height / 2))

    If m_Winkel <> 0 Then gr.RotateTransform(CSng(m_Winkel))
    If m_Percent <> 100 Then gr.ScaleTransform(m_fPercent, m_fPercent)

    gr.DrawRectangle(HighLightRedPen, (-m_rect.Width / 2), -(m_rect.Height / 2), m_rect.Width, m_rect.Height)
    gr.Restore(grStateNow)
  End Sub

  Public Property vWinkel() As Integer Implements vInterface.vOverlay.vWinkel
    Get
      Return m_Winkel
    End Get
    Set(ByVal winkel As Integer)
      If winkel <> m_Winkel Then m_bNeuerWinkel = True
      m_Winkel = winkel
    End Set
  End Property

  Public Property vPercent() As Integer Implements vInterface.vOverlay.vPercent
    'in Percent zur schnelleren Berechnung
    Get
      Return m_Percent
    End Get
    Set(ByVal value As Integer)
      If value <> m_Percent Then
        m_Percent = value
        m_fPercent = m_Percent / 100.0F
        m_bNeuerWinkel = True
      End If
    End Set
  End Property

  Public Function vGrößeÄndern(ByVal veränderung As Single, ByVal shiftX As Single, ByVal shiftY As Single) As Boolean Implements vInterface.vOverlay.vGrößeÄndern
    ' Scales only the position, not the size, then shifts it, e.g. X 100 with factor 1.5 and
    ' shiftX 10 gives 160; the result is what Projekt.bOnBoardPoint reports for the new top-left
    ' corner.
    m_rect.X = m_rect.X * veränderung
    m_rect.Y = m_rect.Y * veränderung
    m_rect.X = m_rect.X + shiftX
    m_rect.Y = m_rect.Y + shiftY
    If m_Winkel <> 0 Or m_Percent <> 100 Then m_bNeuerWinkel = True

    Return Projekt.bOnBoardPoint(m_rect.X, m_rect.Y)
  End Function

#End Region


#End Region

End Class
