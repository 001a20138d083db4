' Defines three editable map items built on vItem and vEditItem: streets with an optional border,
' filled terrain areas and text labels. Each item serializes its colour, width or texture image
' but marks its pens, brushes and paths NonSerialized, so the constructor and the OnDeserialized
' handler both rebuild them. The pen and brush arrays have five slots (indices 0 to 4); Draw picks
' a slot by Editor.Projekt.nTransparentLevel, while the list entry (DrawItem) always uses slot 0.
' A street collects centreline curves and junction circles into paths, and widdenPath then turns
' them into outlines for FillPath; terrain fills prebuilt paths; text keeps font and colour and
' passes layout to Projekt.
Imports System
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports vInterface
<Serializable()> _
Public Class clsStreet
    Inherits vItem
    Implements vEditItem

    Private m_bExcludeTransparent As Boolean
#Region "Rand"
    ''' <summary>
    ''' Chooses the border's drawing set: True uses m_TexturePen2 and m_TextureBrush2, False the
    ''' solid m_Pen2 and m_Brush2. vBitmapFileName2 sets it and vColor2 clears it.
    ''' </summary>
    Dim m_bTexturebrush2 As Boolean
    <System.NonSerialized()> _
    Private m_KreisPath2 As GraphicsPath
    <System.NonSerialized()> _
    Private m_Path2 As GraphicsPath
    Private m_sFilename2 As String
    Private m_color2 As Color
    ''' <summary>
    ''' The border width in pixels; 0 means no border, since widdenPath and Draw both skip the
    ''' border then.
    ''' </summary>
    Public Property vBreite2() As Single Implements vInterface.vEditItem.vBreite2
        Get
            Return m_Breite2
        End Get
        Set(ByVal value As Single)
            m_Breite2 = value

            Dim z As Integer
            ' Only the active set's five pens get the width; the other set is not touched and may
            ' hold no pens.
            For z = 0 To 4
                If Not m_bTexturebrush2 Then
                    m_Pen2(z).Width = m_Breite2
                Else
                    m_TexturePen2(z).Width = m_Breite2

                End If

            Next z
            ' Als Letztes neden pfad erneuern
            Projekt.make_oneStreetPath(Me)
            ' Runs after the width loop, so any path code that reads a pen's width sees the new
            ' value.
            Projekt.make_oneStreet2Path(Me)


        End Set
    End Property
    Private m_Breite2 As Single
    Dim m_TextureImage2 As Image
    <System.NonSerialized()> _
    Private m_Pen2() As Pen
    <System.NonSerialized()> _
    Private m_Brush2() As SolidBrush
    <System.NonSerialized()> _
    Private m_TexturePen2() As Pen
    <System.NonSerialized()> _
    Private m_TextureBrush2() As TextureBrush
    Public Property vBitmapFileName2() As String Implements vInterface.vEditItem.vBitmapFileName2
        Get
            Return m_sFilename2
        End Get
        Set(ByVal value As String)
            ' Filename and texture mode change only when the image loads; on failure the border
            ' keeps its previous colour or texture.
            If Functions.GetImageFromFile(value, m_TextureImage2) = True Then
                m_sFilename2 = value
                m_bTexturebrush2 = True
                Functions.make5TransparentTextureBrush(m_TextureBrush2, m_TextureImage2)
                Functions.make5TransparentTexturePen(m_TexturePen2, m_TextureImage2, m_Breite2)

            End If
        End Set
    End Property
    Public Property vColor2() As Color Implements vInterface.vEditItem.vColor2
        Get
            Return m_color2
        End Get
        Set(ByVal value As Color)
            ' A colour always switches the border back to solid mode, even if a texture was loaded
            ' before.
            m_bTexturebrush2 = False
            m_color2 = value
            Functions.make5TransparentSolidBrush(m_Brush2, m_color2)
            m_IconBrush = New SolidBrush(m_color2)
            Functions.make5TransparentPen(m_Pen2, m_color2, m_Breite2)
        End Set
    End Property
#End Region
#Region "Straße"

    ''' <summary>
    ''' True once a street texture has loaded; it decides which arrays Draw, DrawItem, addKreutzung
    ''' and widdenPath read.
    ''' </summary>
    Dim m_bTexturebrush As Boolean
    <System.NonSerialized()> _
    Private m_KreisPath As GraphicsPath
    <System.NonSerialized()> _
    Private m_Path As GraphicsPath
    Private m_sFilename As String
    Private m_color As Color
    Public Property vBitmapFileName() As String Implements vInterface.vEditItem.vBitmapFileName
        Get
            Return m_sFilename
        End Get
        Set(ByVal value As String)

            ' As with the border, a failed load leaves filename, mode and brushes unchanged; the
            ' texture pens take the current m_Breite.
            If Functions.GetImageFromFile(value, m_TextureImage) = True Then
                m_sFilename = value
                m_bTexturebrush = True
                m_TextureIconBrush = New TextureBrush(m_TextureImage)
                Functions.make5TransparentTextureBrush(m_TextureBrush, m_TextureImage)
                Functions.make5TransparentTexturePen(m_TexturePen, m_TextureImage, m_Breite)
            End If
        End Set
    End Property
    Public Property vColor() As Color Implements vInterface.vEditItem.vColor
        Get
            Return m_color
        End Get
        Set(ByVal value As Color)
            ' Leaving texture mode keeps m_TextureImage and m_sFilename, so the serialized data
            ' still holds the last image.
            m_bTexturebrush = False
            m_color = value
            Functions.make5TransparentSolidBrush(m_Brush, m_color)
            m_IconBrush = New SolidBrush(m_color)
            Functions.make5TransparentPen(m_Pen, m_color, m_Breite)
        End Set
    End Property
    ''' <summary>
    ''' Streets have no font: the getter returns Nothing and the setter ignores the value.
    ''' </summary>
    Public Property vFont() As System.Drawing.Font Implements vInterface.vEditItem.vFont
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Font)

        End Set
    End Property

    ''' <summary>
    ''' Street width in pixels, 14 for a new street; it sets the pen width and, with m_Breite2, the
    ''' border's outer width.
    ''' </summary>
    Private m_Breite As Single
    Dim m_TextureImage As Image
    <System.NonSerialized()> _
    Private m_Pen() As Pen
    <System.NonSerialized()> _
    Private m_Brush() As SolidBrush
    <System.NonSerialized()> _
    Private m_TexturePen() As Pen
    <System.NonSerialized()> _
    Private m_TextureBrush() As TextureBrush

    Public Property vBreite() As Single Implements vInterface.vEditItem.vBreite
        Get
            Return m_Breite
        End Get
        Set(ByVal value As Single)
            ' Same order as vBreite2: set the pen widths first, then rebuild both paths.
            m_Breite = value

            Dim z As Integer
            For z = 0 To 4
                If Not m_bTexturebrush Then
                    m_Pen(z).Width = m_Breite
                Else
                    m_TexturePen(z).Width = m_Breite

                End If

            Next z
            ' Als Letztes neden pfad erneuern
            Projekt.make_oneStreetPath(Me)
            Projekt.make_oneStreet2Path(Me)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Needed before curves are added again, because widdenPath widens m_Path in place; without a
    ''' reset, old widened outlines stay in the path.
    ''' </summary>
    Public Sub resetPath()

        m_Path.Reset()
        m_KreisPath.[Reset]()

    End Sub

    Public Sub addStrasse(ByRef line As clsLine)
        ' Starting a new figure keeps each curve separate, so the end of one road is not joined to
        ' the start of the next.
        m_Path.StartFigure()
        m_Path.AddCurve(line.Curve)
    End Sub
    ''' <summary>
    ''' Adds a circle with the street's width as diameter at the hex's crossing point, rounding off
    ''' junctions. With width 14 and centre (100, 50) the circle fills the rect (93, 43, 14, 14).
    ''' </summary>
    Public Sub addKreutzung(ByRef hex As clsHex)
        Dim center As PointF = hex.KreutzungsPunkt(Me)

        Dim width As Single
        If m_bTexturebrush = True Then
            width = m_TexturePen(0).Width
        Else
            width = m_Pen(0).Width
        End If
        Dim KreisRect As New RectangleF(center.X - width / 2, center.Y - width / 2, width, width)

        m_KreisPath.StartFigure()
        m_KreisPath.AddEllipse(KreisRect)
    End Sub


    ''' <summary>
    ''' Same circle as addKreutzung, but centred on Kreutzungs2Punkt; both kinds go into
    ''' m_KreisPath.
    ''' </summary>
    Public Sub add2Kreutzung(ByRef hex As clsHex)
        Dim center As PointF = hex.Kreutzungs2Punkt(Me)

        Dim width As Single
        If m_bTexturebrush = True Then
            width = m_TexturePen(0).Width
        Else
            width = m_Pen(0).Width
        End If
        Dim KreisRect As New RectangleF(center.X - width / 2, center.Y - width / 2, width, width)

        m_KreisPath.StartFigure()
        m_KreisPath.AddEllipse(KreisRect)
    End Sub
    <System.NonSerialized()> _
    Private m_TextureIconBrush As TextureBrush
    <System.NonSerialized()> _
    Private m_IconBrush As SolidBrush
    ''' <summary>
    ''' Runs after binary loading: the NonSerialized pens, brushes and paths are Nothing, so the
    ''' arrays are resized to five slots and refilled from the loaded flags, colours, images and
    ''' widths.
    ''' </summary>
    <System.Runtime.Serialization.OnDeserialized()> _
    Private Sub AfterDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)
        Try
            ReDim m_Pen(4)
            ReDim m_TexturePen(4)
            ReDim m_TextureBrush(4)
            ReDim m_Brush(4)

            ReDim m_Pen2(4)
            ReDim m_TexturePen2(4)
            ReDim m_TextureBrush2(4)
            ReDim m_Brush2(4)

            ' Only the set for the active mode is built; the other arrays stay five empty slots.
            If m_bTexturebrush = True Then
                m_TextureIconBrush = New TextureBrush(m_TextureImage)

                Functions.make5TransparentTextureBrush(m_TextureBrush, m_TextureImage)
                Functions.make5TransparentTexturePen(m_TexturePen, m_TextureImage, m_Breite)
            Else
                m_IconBrush = New SolidBrush(m_color)
                Functions.make5TransparentPen(m_Pen, m_color, m_Breite)
                Functions.make5TransparentSolidBrush(m_Brush, m_color)
            End If

            ' The paths come back empty; they hold nothing to draw until curves and circles are
            ' added and widdenPath has run.
            m_Path = New GraphicsPath()
            m_KreisPath = New GraphicsPath()

            If m_bTexturebrush2 = True Then
                Functions.make5TransparentTextureBrush(m_TextureBrush2, m_TextureImage2)
                Functions.make5TransparentTexturePen(m_TexturePen2, m_TextureImage2, m_Breite2)
            Else
                Functions.make5TransparentPen(m_Pen2, m_color2, m_Breite2)
                Functions.make5TransparentSolidBrush(m_Brush2, m_color2)
            End If

            m_Path2 = New GraphicsPath()
            m_KreisPath2 = New GraphicsPath()

        Catch ex As Exception
            ' Any failure while rebuilding is passed to Functions.Fehler instead of aborting the
            ' load.
            Functions.Fehler(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Both sets of arrays get five slots before any make5 call, since those calls are handed the
    ''' arrays to fill.
    ''' </summary>
    Public Sub New()
        m_bTexturebrush2 = False
        ReDim m_Pen2(4)
        ReDim m_Brush2(4)
        ReDim m_TexturePen2(4)
        ReDim m_TextureBrush2(4)
        m_bTexturebrush = False
        ReDim m_Pen(4)
        ReDim m_Brush(4)
        ReDim m_TexturePen(4)
        ReDim m_TextureBrush(4)
        Functions.makeID(Me)
        m_Breite = 14
        ' Starting with border width 0 means a new street draws without a border.
        m_Breite2 = 0
        m_Path = New GraphicsPath()
        m_KreisPath = New GraphicsPath()

        m_color = Functions.randomColor
        m_color2 = Color.Black
        m_IconBrush = New SolidBrush(m_color)
        Functions.make5TransparentPen(m_Pen, m_color, m_Breite)
        Functions.make5TransparentSolidBrush(m_Brush, m_color)

        Functions.make5TransparentPen(m_Pen2, m_color2, m_Breite2)
        Functions.make5TransparentSolidBrush(m_Brush2, m_color2)
    End Sub
    ''' <summary>
    ''' Builds a new street with the same name, widths, colours and modes, and gives it its own
    ''' brushes and pens; texture images are copied into new Bitmaps, so the two items share no
    ''' image.
    ''' </summary>
    Public Overrides Function CopyMe() As vItem
        Dim copy As New clsStreet
        copy.m_bTexturebrush = Me.m_bTexturebrush
        copy.m_bTexturebrush2 = Me.m_bTexturebrush2
        copy.sName = Me.sName
        copy.m_Breite = Me.m_Breite

        copy.m_color = Me.m_color

        copy.m_Breite2 = Me.m_Breite2

        copy.m_color2 = Me.m_color2

        If copy.m_bTexturebrush = True Then
            copy.m_sFilename = Me.m_sFilename
            copy.m_TextureImage = New Bitmap(m_TextureImage)
            copy.m_TextureIconBrush = New TextureBrush(copy.m_TextureImage)
            Functions.make5TransparentTextureBrush(copy.m_TextureBrush, copy.m_TextureImage)
            Functions.make5TransparentTexturePen(copy.m_TexturePen, copy.m_TextureImage, copy.m_Breite)
        Else
            Functions.make5TransparentSolidBrush(copy.m_Brush, copy.m_color)
            Functions.make5TransparentPen(copy.m_Pen, copy.m_color, copy.m_Breite)
        End If

        If copy.m_bTexturebrush2 = True Then
            copy.m_sFilename2 = Me.m_sFilename2
            copy.m_TextureImage2 = New Bitmap(m_TextureImage2)
            Functions.make5TransparentTextureBrush(copy.m_TextureBrush2, copy.m_TextureImage2)
            Functions.make5TransparentTexturePen(copy.m_TexturePen2, copy.m_TextureImage2, copy.m_Breite2)
        Else
            Functions.make5TransparentSolidBrush(copy.m_Brush2, copy.m_color2)
            Functions.make5TransparentPen(copy.m_Pen2, copy.m_color2, copy.m_Breite2)
        End If
        ' The copy's paths come from its constructor and are empty here, so this call has no
        ' curves to widen.
        copy.widdenPath()
        Return copy.g
    End Function

    ''' <summary>
    ''' Turns the centreline and circle paths into outline shapes that Draw fills. The border must
    ''' be built from m_Path before m_Path itself is widened, because the widening replaces its
    ''' content.
    ''' </summary>
    Public Sub widdenPath()
        Dim matrix As New Matrix
        Dim widen1 As Pen
        Dim widen2 As Pen

        ' Border only: widen a clone of the centreline by street width plus border width. With
        ' m_Breite 14 and m_Breite2 4 the border shape is 18 wide, and the 14-wide street drawn
        ' over it leaves 2 pixels of border on each side.
        If Me.m_Breite2 > 0 Then

            Dim penBlack As New Pen(Color.Black)

            penBlack.Width = Me.m_Breite + Me.m_Breite2

            widen2 = New Pen(Color.Black)
            widen2.Width = Me.m_Breite2

            Me.m_Path2 = m_Path.Clone
            Me.m_Path2.Widen(penBlack, matrix, 0.001)
            penBlack.Dispose()

            ' Around the junction circles the border is a band of width m_Breite2 along each
            ' circle's edge.
            Me.m_KreisPath2 = m_KreisPath.Clone
            Me.m_KreisPath2.Widen(widen2, matrix, 0.001)
            widen2.Dispose()
            ' Winding fill mode fills overlapping parts of the widened circles instead of leaving
            ' gaps where they overlap.
            Me.m_KreisPath2.FillMode = FillMode.Winding
        End If

        ' The widening pen is slot 0 of the active set, so its width is m_Breite from the last
        ' vBreite set or brush rebuild.
        If m_bTexturebrush = True Then
            widen1 = m_TexturePen(0)

        Else
            widen1 = m_Pen(0)

        End If


        ' A flatness of 0.001 splits curves into very short segments, so the widened edge follows
        ' the curve closely.
        Me.m_Path.Widen(widen1, matrix, 0.001)
        matrix.Dispose()
    End Sub


    ''' <summary>
    ''' Painting order sets what stays visible: border first, then the street on top, and in each
    ''' case circles before roads.
    ''' </summary>
    Public Overrides Sub Draw(ByRef gr As Graphics)

        ' With no border width, m_Path2 and m_KreisPath2 may never have been built, so they are
        ' only drawn when m_Breite2 is above 0.
        If m_Breite2 > 0 Then

            If m_bTexturebrush2 Then
                gr.FillPath(m_TextureBrush2(Editor.Projekt.nTransparentLevel), m_KreisPath2)
                gr.FillPath(m_TextureBrush2(Editor.Projekt.nTransparentLevel), m_Path2)

            Else
                gr.FillPath(m_Brush2(Editor.Projekt.nTransparentLevel), m_KreisPath2)
                gr.FillPath(m_Brush2(Editor.Projekt.nTransparentLevel), m_Path2)
            End If
        End If
        If m_bTexturebrush Then
            gr.FillPath(m_TextureBrush(Editor.Projekt.nTransparentLevel), m_KreisPath)
            gr.FillPath(m_TextureBrush(Editor.Projekt.nTransparentLevel), m_Path)

        Else
            gr.FillPath(m_Brush(Editor.Projekt.nTransparentLevel), m_KreisPath)
            gr.FillPath(m_Brush(Editor.Projekt.nTransparentLevel), m_Path)

        End If

    End Sub

    ''' <summary>
    ''' Draws the list entry: a square sample of side m_rect.Height minus 4, filled with slot 0 of
    ''' the active brush, and the name to its right.
    ''' </summary>
    Public Overrides Sub DrawItem(ByRef gr As Graphics)

        Dim rect As New RectangleF(MyBase.Left + 2, MyBase.Top + 3, MyBase.m_rect.Height - 4, MyBase.m_rect.Height - 4)
        If m_bTexturebrush = False Then

            gr.FillRectangle(m_Brush(0), rect)
        Else
            gr.FillRectangle(m_TextureBrush(0), rect)
        End If

        gr.DrawString(m_sName, ListFont, Brushes.Black, MyBase.Left + MyBase.m_rect.Height + 4, MyBase.Top - 5 + MyBase.m_rect.Height / 2)
    End Sub

    ''' <summary>
    ''' The active entry is the normal entry plus a red frame one pixel outside m_rect.
    ''' </summary>
    Public Overrides Sub DrawActivItem(ByRef gr As Graphics)
        Me.DrawItem(gr)
        gr.DrawRectangle(Pens.Red, Left - 1, Top - 1, m_rect.Width + 2, m_rect.Height + 2)

    End Sub
End Class

<Serializable()> _
Public Class clsTerrainPath
    ''' <summary>
    ''' Not serialized, so each path must be rebuilt after loading; the wrapper only keeps the
    ''' GraphicsPath.
    ''' </summary>
    <System.NonSerialized()> _
  Public m_Path As GraphicsPath
    Public Sub New()
        m_Path = New GraphicsPath
    End Sub
End Class
<Serializable()> _
Public Class clsTerrain
    Inherits vItem
    Implements vEditItem
    ''' <summary>
    ''' The filled shapes of this terrain; Draw and DrawOutline go through all of them.
    ''' </summary>
    Public PathList As System.Collections.Generic.List(Of clsTerrainPath)
#Region "Inteface Implementation"

    Private m_bExcludeTransparent As Boolean
    <System.Runtime.Serialization.OnSerialized()> _
   Private Sub AfterSerializing(ByVal context As System.Runtime.Serialization.StreamingContext)

    End Sub
    ''' <summary>
    ''' Terrain has no border, width or font; these members only satisfy vEditItem, ignore writes
    ''' and return their type's default value.
    ''' </summary>
    Public Property vBreite2() As Single Implements vEditItem.vBreite2
        Get

        End Get
        Set(ByVal value As Single)

        End Set
    End Property
    Public Property vBitmapFileName2() As String Implements vEditItem.vBitmapFileName2
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property vColor2() As Color Implements vEditItem.vColor2
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property
    Public Property vBitmapFileName() As String Implements vEditItem.vBitmapFileName
        Get
            Return m_sFilename
        End Get
        Set(ByVal value As String)
            ' As with streets, a failed image load leaves the mode and brushes unchanged.
            If Functions.GetImageFromFile(value, m_TextureImage) = True Then
                m_sFilename = value
                m_bTexturebrush = True
                Functions.make5TransparentTextureBrush(m_TextureBrush, m_TextureImage)
            End If
        End Set
    End Property
    Public Property vColor() As Color Implements vEditItem.vColor
        Get
            Return m_Color
        End Get
        Set(ByVal value As Color)
            m_bTexturebrush = False
            m_Color = value
            Functions.make5TransparentSolidBrush(m_Brush, m_Color)
        End Set
    End Property
    Public Property vFont() As System.Drawing.Font Implements vEditItem.vFont
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Font)

        End Set
    End Property
    Public Overrides Sub Draw(ByRef gr As Graphics)

        If m_bTexturebrush = False Then
            ' A colour with red, green and blue all 255 draws nothing, whatever its alpha.
            If m_Color.R = 255 And m_Color.G = 255 And m_Color.B = 255 Then
            Else
                For Each p As clsTerrainPath In PathList
                    ' Only paths whose bounds meet the clip area are filled, which skips shapes
                    ' outside the region being repainted.
                    If gr.ClipBounds.IntersectsWith(p.m_Path.GetBounds) Then
                        gr.FillPath(m_Brush(Editor.Projekt.nTransparentLevel), p.m_Path)
                    End If
                Next
            End If
        Else
            For Each p As clsTerrainPath In PathList
                If gr.ClipBounds.IntersectsWith(p.m_Path.GetBounds) Then
                    gr.FillPath(m_TextureBrush(Editor.Projekt.nTransparentLevel), p.m_Path)

                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Outlines each visible path with HighLightRedPen; every branch of the condition draws the
    ''' same outline.
    ''' </summary>
    Public Sub DrawOutline(ByRef gr As Graphics)
        If m_bTexturebrush = False Then
            If Editor.Projekt.nTransparentValue <> 255 And m_bExcludeTransparent = False And Editor.Projekt.bTransparentOFF = False Then
                For Each p As clsTerrainPath In PathList
                    If gr.ClipBounds.IntersectsWith(p.m_Path.GetBounds) Then
                        gr.DrawPath(HighLightRedPen, p.m_Path)
                    End If
                Next
            Else

                For Each p As clsTerrainPath In PathList
                    If gr.ClipBounds.IntersectsWith(p.m_Path.GetBounds) Then
                        gr.DrawPath(HighLightRedPen, p.m_Path)
                    End If
                Next
            End If
        Else
            For Each p As clsTerrainPath In PathList
                If gr.ClipBounds.IntersectsWith(p.m_Path.GetBounds) Then
                    gr.DrawPath(HighLightRedPen, p.m_Path)

                End If
            Next
        End If
    End Sub
    Public ReadOnly Property bTexturebrush() As Boolean
        Get
            Return Me.m_bTexturebrush
        End Get
    End Property

    Dim m_bTexturebrush As Boolean

#End Region
    Dim m_TextureImage As Image
    Private m_Color As Color
    <System.NonSerialized()> _
    Public m_TextureBrush() As TextureBrush
    <System.NonSerialized()> _
    Public m_Brush() As SolidBrush
    Private m_sFilename As String


    ''' <summary>
    ''' Rebuilds the five-slot brushes after loading; solid brushes are always made, texture brushes
    ''' only in texture mode.
    ''' </summary>
    <System.Runtime.Serialization.OnDeserialized()> _
    Private Sub AfterDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)

        ReDim m_TextureBrush(4)
        ReDim m_Brush(4)
        If m_bTexturebrush = True Then

            Functions.make5TransparentTextureBrush(m_TextureBrush, m_TextureImage)
        End If

        Functions.make5TransparentSolidBrush(m_Brush, m_Color)
    End Sub


    ''' <summary>
    ''' New terrain starts in solid mode with a random colour and an empty PathList.
    ''' </summary>
    Sub New()
        m_bTexturebrush = False
        ReDim m_TextureBrush(4)
        ReDim m_Brush(4)
        Functions.makeID(Me)
        m_Color = Functions.randomColor
        m_bTexturebrush = False
        Functions.make5TransparentSolidBrush(m_Brush, m_Color)
        PathList = New List(Of clsTerrainPath)
    End Sub
    ''' <summary>
    ''' The copy keeps the name and mode, but a solid copy gets a new random colour, and PathList
    ''' starts empty, so the copy has no shapes.
    ''' </summary>
    Public Overrides Function CopyMe() As vItem
        Dim copy As New clsTerrain
        copy.m_bTexturebrush = Me.m_bTexturebrush
        If copy.m_bTexturebrush = True Then
            copy.m_TextureImage = New Bitmap(m_TextureImage)
            Functions.make5TransparentTextureBrush(copy.m_TextureBrush, copy.m_TextureImage)
        Else
            copy.m_Color = Functions.randomColor
            Functions.make5TransparentSolidBrush(copy.m_Brush, copy.m_Color)
        End If
        copy.PathList = New List(Of clsTerrainPath)
        copy.sName = Me.sName


        Return copy.g

    End Function
    ''' <summary>
    ''' Same list entry as clsStreet.DrawItem: a sample square from slot 0 and the name beside it.
    ''' </summary>
    Public Overrides Sub DrawItem(ByRef gr As Graphics)

        Dim rect As New RectangleF(MyBase.Left + 2, MyBase.Top + 3, MyBase.m_rect.Height - 4, MyBase.m_rect.Height - 4)
        If m_bTexturebrush = False Then

            gr.FillRectangle(m_Brush(0), rect)
        Else
            gr.FillRectangle(m_TextureBrush(0), rect)
        End If

        gr.DrawString(m_sName, ListFont, Brushes.Black, MyBase.Left + MyBase.m_rect.Height + 4, MyBase.Top - 5 + MyBase.m_rect.Height / 2)
    End Sub
    Public Overrides Sub DrawActivItem(ByRef gr As Graphics)
        Me.DrawItem(gr)
        gr.DrawRectangle(Pens.Red, Left - 1, Top - 1, m_rect.Width + 2, m_rect.Height + 2)

    End Sub

    Public Property vBreite() As Single Implements vEditItem.vBreite
        Get

        End Get
        Set(ByVal value As Single)

        End Set
    End Property
End Class
<Serializable()> _
Public Class clsText
    Inherits vItem
    Implements vEditItem
#Region "Inteface Implementation"

    ''' <summary>
    ''' Texts use only colour and font; width, border and bitmap members ignore writes and return
    ''' defaults.
    ''' </summary>
    Public Property vBreite2() As Single Implements vEditItem.vBreite2
        Get

        End Get
        Set(ByVal value As Single)

        End Set
    End Property
    Public Property vBitmapFileName2() As String Implements vEditItem.vBitmapFileName2
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property vColor2() As Color Implements vEditItem.vColor2
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property
    Public Property vBitmapFileName() As String Implements vEditItem.vBitmapFileName
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    <NonSerialized()> _
   Public m_Brush() As SolidBrush
    Public Property vBreite() As Single Implements vEditItem.vBreite
        Get

        End Get
        Set(ByVal value As Single)

        End Set
    End Property
    Dim m_color As Color
    ''' <summary>
    ''' Setting the colour rebuilds the five brushes at once, so Draw and DrawItem use the new
    ''' colour straight away.
    ''' </summary>
    Public Property vColor() As Color Implements vEditItem.vColor
        Get
            Return m_color
        End Get
        Set(ByVal value As Color)
            m_color = value
            Functions.make5TransparentSolidBrush(m_Brush, m_color)
        End Set
    End Property

    Dim m_TextFont As System.Drawing.Font
    Dim itemFont As System.Drawing.Font

    ''' <summary>
    ''' Stores the font, builds a 10-point font of the same family and style for the list entry, and
    ''' lets Projekt adjust the text overlays.
    ''' </summary>
    Public Property vFont() As System.Drawing.Font Implements vEditItem.vFont
        Get
            Return m_TextFont
        End Get
        Set(ByVal value As System.Drawing.Font)
            m_TextFont = value
            itemFont = New Font(m_TextFont.FontFamily.Name, 10, m_TextFont.Style)
            ' bTopText selects which overlay layer Projekt adjusts: LayertTopTextOverlays when
            ' True, otherwise LayertTextOverlays.
            If bTopText = True Then
                Projekt.TextOverlaysAnpassen(Me, Projekt.LayertTopTextOverlays)
            Else
                Projekt.TextOverlaysAnpassen(Me, Projekt.LayertTextOverlays)
            End If
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Only the brushes need rebuilding after loading; the colour and fonts are serialized fields.
    ''' </summary>
    <System.Runtime.Serialization.OnDeserialized()> _
   Private Sub AfterDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)
        ReDim m_Brush(4)
        Functions.make5TransparentSolidBrush(m_Brush, m_color)
    End Sub
#Region "Legacy Load"
    ''' <summary>
    ''' A read-only view of the same font that vFont returns.
    ''' </summary>
    Public ReadOnly Property TextFont() As System.Drawing.Font
        Get
            Return m_TextFont
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Text alignment, Near for a new text and copied by CopyMe.
    ''' </summary>
    Public Format As StringAlignment
    Public sz As SizeF


    ''' <summary>
    ''' Defaults are black, Arial 16 and a 10-point Arial font for the list entry.
    ''' </summary>
    Sub New()
        ReDim m_Brush(4)
        Format = StringAlignment.Near
        m_color = Color.Black
        Functions.make5TransparentSolidBrush(m_Brush, m_color)
        m_TextFont = New Font("Arial", 16)

        itemFont = New Font(m_TextFont.FontFamily.Name, 10, m_TextFont.Style)
    End Sub
    Public Overrides Function CopyMe() As vItem
        Dim copy As New clsText()
        ' A new Font with the same family, size in points and style, so the copy does not share
        ' the Font object.
        copy.m_TextFont = New Font(m_TextFont.FontFamily.Name, m_TextFont.SizeInPoints, m_TextFont.Style)

        copy.itemFont = New Font(m_TextFont.FontFamily.Name, 10, m_TextFont.Style)
        copy.m_color = Me.m_color
        Functions.make5TransparentSolidBrush(copy.m_Brush, copy.m_color)

        copy.sName = Me.sName


        copy.Format = Format
        Return copy

    End Function
    ''' <summary>
    ''' Texts draw nothing here; only their list entry is drawn by this class.
    ''' </summary>
    Public Overrides Sub Draw(ByRef gr As Graphics)

    End Sub
    ''' <summary>
    ''' Makes a one-line label from m_sName: line breaks and tabs become spaces, runs of three and
    ''' then two spaces shrink, and long names are cut. "Nord" CRLF "Stadt" becomes "Nord Stadt"; a
    ''' 50-character name keeps its first 40.
    ''' </summary>
    Private Function sItemName() As String
        Dim tmp As String = Me.m_sName.Replace(vbCrLf, " ")
        tmp = tmp.Replace(vbTab, " ")
        tmp = tmp.Replace("   ", " ")
        tmp = tmp.Replace("  ", " ")
        If tmp.Length > 20 Then
            tmp = Mid(tmp, 1, 40)
        End If
        Return tmp
    End Function
    ''' <summary>
    ''' The sample square shows the text colour and the label uses itemFont, the 10-point font from
    ''' vFont.
    ''' </summary>
    Public Overrides Sub DrawItem(ByRef gr As Graphics)
        Dim rect As New RectangleF(MyBase.Left + 2, MyBase.Top + 3, MyBase.m_rect.Height - 4, MyBase.m_rect.Height - 4)
        gr.FillRectangle(m_Brush(0), rect)

        gr.DrawString(sItemName, itemFont, Brushes.Black, MyBase.Left + MyBase.m_rect.Height + 4, MyBase.Top - 5 + MyBase.m_rect.Height / 2)
    End Sub
    Public Overrides Sub DrawActivItem(ByRef gr As Graphics)
        Me.DrawItem(gr)
        gr.DrawRectangle(Pens.Red, Left - 1, Top - 1, m_rect.Width + 2, m_rect.Height + 2)

    End Sub

End Class
