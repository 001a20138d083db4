' Wraps one picture for the map. Background pictures keep a single image in slot 0, while every
' other kind has Functions.make5TransparentImages fill the image array, from which DrawPicture
' picks a slot by Projekt.nTransparentLevel. The picture also draws itself as an entry of a
' picture list.
Option Explicit On
Option Strict On

Imports System.Runtime.Serialization

<Serializable()> Public Class clsPicture
  Inherits vItem

  Public bFromSelectedHex As Boolean = False

  ''' <summary>
  ''' Six slots, indices 0 to 5; slot 0 serves the size properties, the list thumbnail and
  ''' background drawing.
  ''' </summary>
  Private m_Image(5) As Image
  Private m_PictureOverlayArt As ePictureOverlayArt

  <OnSerialized()> Private Sub AfterSerializing(ByVal context As StreamingContext)

  End Sub


  Public Property Bild() As Image
    Get
      Return m_Image(0)
    End Get
    Set(ByVal value As Image)
      ' Goes through make5TransparentImages whatever the overlay kind, unlike the constructors.
      Functions.make5TransparentImages(m_Image, value)
    End Set
  End Property

  Public ReadOnly Property ImageHeight() As Single
    Get
      Return m_Image(0).Height
    End Get
  End Property

  Public ReadOnly Property ImageWidth() As Single
    Get
      Return m_Image(0).Width
    End Get
  End Property

  Public ReadOnly Property PictureOverlayArt() As ePictureOverlayArt
    Get
      Return m_PictureOverlayArt
    End Get
  End Property

  Public Sub New(ByVal sFilename As String, ByVal _PicOverlayArt As ePictureOverlayArt)
    m_PictureOverlayArt = _PicOverlayArt
    If m_PictureOverlayArt <> ePictureOverlayArt.Background Then
      Functions.make5TransparentImages(m_Image, Functions.GetTransparentImageFromFile(sFilename))
    Else
      Functions.GetImageFromFile(sFilename, m_Image(0))
    End If

    ' The list shows the file name without folder and extension; the Bitmap constructor sets no
    ' name.
    m_sName = Functions.FileNameOhnePfade(sFilename)
    m_sName = Functions.FileNameOhneEndung(m_sName)
  End Sub

  Public Sub New(ByRef _bmp As Bitmap, ByVal _PicOverlayArt As ePictureOverlayArt)
    m_PictureOverlayArt = _PicOverlayArt
    If m_PictureOverlayArt <> ePictureOverlayArt.Background Then
      Functions.make5TransparentImages(m_Image, _bmp)
    Else
      m_Image(0) = _bmp
    End If
  End Sub

  Public Overrides Function CopyMe() As vItem
    Return Nothing
  End Function

  Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)

  End Sub

  Public Sub DrawPicture(ByRef gr As Graphics, ByVal rect As RectangleF)
    If m_PictureOverlayArt = ePictureOverlayArt.Background Then
      gr.DrawImage(m_Image(0), rect)
    Else
      ' Projekt.nTransparentLevel must lie between 0 and 5 to index the array.
      gr.DrawImage(m_Image(Projekt.nTransparentLevel), rect)
    End If
  End Sub

  Public Overrides Sub DrawItem(ByRef gr As System.Drawing.Graphics)

    ' Square thumbnail whose side is the item height minus 4, placed at offset (2,3); the name is
    ' drawn to its right, 4 beyond the item height.
    Dim rectPic As New RectangleF(Me.Left + 2, Me.Top + 3, m_rect.Height - 4, m_rect.Height - 4)
    gr.DrawImage(m_Image(0), rectPic)
    ' draw String
    gr.DrawString(m_sName, Functions.ListFont, Brushes.Black, Me.Left + m_rect.Height + 4, Me.Top - 5 + m_rect.Height / 2)

  End Sub

  Public Overrides Sub DrawActivItem(ByRef gr As System.Drawing.Graphics)
    DrawItem(gr)
    'red rect
    gr.DrawRectangle(Pens.Red, Me.Left - 1, Me.Top - 1, m_rect.Width + 2, m_rect.Height + 2)
  End Sub

End Class
