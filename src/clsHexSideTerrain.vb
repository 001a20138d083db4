' Describes one kind of hexside terrain on a hex map: a stroke drawn along every hexside curve
' added to it, using either a texture from an image file or a plain colour. It keeps two arrays of
' five pens, one pen per transparency level, and a flag picks which set is live. Every place that
' builds or switches a set then calls makeRoundPens. The path is filled from outside by calling
' resetPath and then addHexSite once per hexside, and Draw strokes it with the pen for the
' project's current transparency level. Pens, brush and path are not serialized, so they are
' rebuilt after loading.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Editor.Functions
Imports vb = Microsoft.VisualBasic
Imports System.Runtime.Serialization


<Serializable()> Public Class clsHexsideTerrain
    Inherits vItem
    Implements vInterface.vEditItem

#Region "types & Local variables"
    ''' <summary>
    ''' Stroke width passed to every pen-building call; every new item starts at 5.7.
    ''' </summary>
    Private m_Breite As Single = 5.7
    Private m_bExcludeTransparent As Boolean
    Private m_TransColor As Color
    Private m_Color As System.Drawing.Color

    ''' <summary>
    ''' Five pens indexed by transparency level 0 to 4. Draw selects one with
    ''' Projekt.nTransparentLevel, so that value must stay in this range. The entries stay Nothing
    ''' until the colour set is built.
    ''' </summary>
    <NonSerialized()> Private m_Pen(4) As System.Drawing.Pen
    <NonSerialized()> Private m_TextureBrush As TextureBrush
    <NonSerialized()> Private m_TexturePen(4) As System.Drawing.Pen

    ''' <summary>
    ''' Holds one open figure per hexside; constructors, copies and deserialization each create it
    ''' empty.
    ''' </summary>
    <NonSerialized()> Public m_Path As Drawing2D.GraphicsPath

    ''' <summary>
    ''' Chooses between m_TexturePen and m_Pen everywhere in this class; only the chosen array is
    ''' sure to be filled.
    ''' </summary>
    Private m_bTexturebrush As Boolean = False
    Private m_TextureImage As Drawing.Image
    Private m_sFilename As String
#End Region


    <System.Runtime.Serialization.OnSerialized()> _
    Private Sub AfterSerializing(ByVal context As System.Runtime.Serialization.StreamingContext)
    End Sub


#Region "property's"
    Property vBreite2() As Single Implements vInterface.vEditItem.vBreite2
        Get

        End Get
        Set(ByVal value As Single)

        End Set
    End Property

    Property vBitmapFileName2() As String Implements vInterface.vEditItem.vBitmapFileName2
        Get

        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Property vColor2() As Color Implements vInterface.vEditItem.vColor2
        Get

        End Get
        Set(ByVal value As Color)
        End Set
    End Property


    Property vBitmapFileName() As String Implements vInterface.vEditItem.vBitmapFileName
        Get
            Return m_sFilename

        End Get
        Set(ByVal Value As String)
            ' Only an image that loads successfully switches the item to texture mode. If loading
            ' fails, the filename, the pens and the mode stay as they were.
            If Functions.GetImageFromFile(Value, m_TextureImage) Then
                m_bTexturebrush = True
                m_sFilename = Value
                m_TextureBrush = New TextureBrush(m_TextureImage)
                Functions.make5TransparentTexturePen(m_TexturePen, m_TextureImage, m_Breite)
                makeRoundPens()

            End If
        End Set
    End Property

    Property vColor() As Color Implements vInterface.vEditItem.vColor
        Get
            Return m_Color

        End Get
        Set(ByVal Value As Color)
            ' The texture objects are left in place; only the colour pen set is rebuilt and made
            ' live.
            m_bTexturebrush = False
            m_Color = Value
            Functions.make5TransparentPen(m_Pen, m_Color, m_Breite)
            makeRoundPens()


        End Set
    End Property

    Property vBreite() As Single Implements vInterface.vEditItem.vBreite
        Get
            Return m_Breite

        End Get
        Set(ByVal Value As Single)
            m_Breite = Value
            Dim i As Integer
            ' Only the live pen set is resized, because the other array may still hold Nothing
            ' entries; for example, an item built from an image never fills m_Pen.
            For i = 0 To 4
                If Not m_bTexturebrush Then
                    m_Pen(i).Width = m_Breite
                Else
                    m_TexturePen(i).Width = m_Breite
                End If

            Next i
            ' Has the project rebuild this item's path after the width change.
            [Global].Projekt.make_OneHexsidePath(Me)

        End Set
    End Property

    Property vFont() As System.Drawing.Font Implements vInterface.vEditItem.vFont
        Get

        End Get
        Set(ByVal Value As Font)


        End Set
    End Property

#End Region


    Public Sub resetPath()
        ' Creates the path lazily, so this works even before any path exists. Reset then drops all
        ' old figures before new hexsides are added.
        If m_Path Is Nothing Then
            m_Path = New System.Drawing.Drawing2D.GraphicsPath
        End If
        m_Path.Reset()

    End Sub


    Public Sub addHexSite(ByRef line As Editor.clsLine)

        ' Starting a new figure keeps each hexside a separate stroke instead of joining it to the
        ' previous curve. This needs m_Path to exist, which resetPath or a constructor ensures.
        m_Path.StartFigure()



        m_Path.AddCurve(line.Curve)
    End Sub


    <System.Runtime.Serialization.OnDeserialized()> _
    Private Sub AfterDeserializing(ByVal context As System.Runtime.Serialization.StreamingContext)


        ' Non-serialized fields come back as Nothing after loading, so both pen arrays are
        ' recreated before either set is filled.
        ReDim m_Pen(4)
        ReDim m_TexturePen(4)
        Try
            If m_bTexturebrush Then
                m_TextureBrush = New TextureBrush(m_TextureImage)
                Functions.make5TransparentTexturePen(m_TexturePen, m_TextureImage, m_Breite)
            Else
                Functions.make5TransparentPen(m_Pen, m_Color, m_Breite)

            End If
            makeRoundPens()
            m_Path = New Drawing2D.GraphicsPath
        Catch ex As Exception
            ' If the texture cannot be rebuilt from the stored image, the error is reported and
            ' the item falls back to colour mode with its stored m_Color.
            Functions.Fehler(ex, Me.sName & " " & Me.vBitmapFileName)
            m_bTexturebrush = False
            Functions.make5TransparentPen(m_Pen, m_Color, m_Breite)
            makeRoundPens()
            m_Path = New Drawing2D.GraphicsPath

        End Try
    End Sub

    ''' <summary>
    ''' Gives round caps to the five pens of the live set only, so it must run after that set has
    ''' been created.
    ''' </summary>
    Private Sub makeRoundPens()
        For i As Integer = 0 To 4

            If Not m_bTexturebrush Then
                m_Pen(i).StartCap = Drawing.Drawing2D.LineCap.Round
                m_Pen(i).EndCap = Drawing.Drawing2D.LineCap.Round
            Else
                m_TexturePen(i).StartCap = Drawing.Drawing2D.LineCap.Round
                m_TexturePen(i).EndCap = Drawing.Drawing2D.LineCap.Round


            End If
        Next i
    End Sub

    Public Sub New(ByVal sFilename As String)

        ReDim m_Pen(4)
        ReDim m_TexturePen(4)
        If Functions.GetImageFromFile(sFilename, m_TextureImage) Then
            m_sFilename = sFilename
            m_bTexturebrush = True
            m_TextureBrush = New TextureBrush(m_TextureImage)
            Functions.make5TransparentTexturePen(m_TexturePen, m_TextureImage, m_Breite)




        Else
            ' Without its image the hexside is drawn in a colour, as a new one is.
            m_Color = Functions.randomColor()
            Functions.make5TransparentPen(m_Pen, m_Color, m_Breite)
        End If
        makeRoundPens()
        m_Path = New Drawing2D.GraphicsPath

    End Sub

    ''' <summary>
    ''' Colour-only item with a random colour; m_TexturePen stays empty until an image file is set.
    ''' </summary>
    Public Sub New()

        ReDim m_Pen(4)
        ReDim m_TexturePen(4)
        m_bTexturebrush = False


        m_bTexturebrush = False
        m_Color = Functions.randomColor()
        Functions.make5TransparentPen(m_Pen, m_Color, m_Breite)
        makeRoundPens()
        m_Path = New Drawing2D.GraphicsPath


    End Sub
#Region "Interface Implements"

    Public Overrides Function CopyMe() As vItem

        ' Builds an independent item: the texture image is duplicated as a new Bitmap, and a new
        ' brush and pens are created, so the copy shares no drawing objects with the original.
        Dim h As New clsHexsideTerrain
        h.m_bTexturebrush = m_bTexturebrush
        h.sName = sName
        h.m_Breite = m_Breite
        h.m_Color = m_Color
        If h.m_bTexturebrush Then
            h.m_sFilename = m_sFilename
            h.m_TextureImage = New Bitmap(m_TextureImage)
            h.m_TextureBrush = New TextureBrush(h.m_TextureImage)

            Functions.make5TransparentTexturePen(h.m_TexturePen, h.m_TextureImage, h.m_Breite)

        Else


            Functions.make5TransparentPen(h.m_Pen, h.m_Color, h.m_Breite)
        End If

        h.makeRoundPens()


        ' The copy starts with an empty path, so its hexsides have to be added again.
        h.m_Path = New Drawing2D.GraphicsPath
        Return h.g

    End Function

    Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)

        ' Strokes all hexside figures in one call with the pen for the current transparency level.
        If m_bTexturebrush Then

            gr.DrawPath(m_TexturePen([Global].Projekt.nTransparentLevel), m_Path)

        Else
            gr.DrawPath(m_Pen([Global].Projekt.nTransparentLevel), m_Path)


        End If


    End Sub

    Public Overrides Sub DrawItem(ByRef gr As System.Drawing.Graphics)
        ' A list entry is a square swatch of side m_rect.Height - 4 next to the name. With a
        ' height of 20 the swatch is 16 by 16 at Left + 2, Top + 3, and the name starts at Left +
        ' 24, Top + 5.
        Dim r2 As RectangleF = New RectangleF(Left + 2, Top + 3, m_rect.Height - 4, m_rect.Height - 4)
        If m_bTexturebrush Then
            gr.FillRectangle(m_TextureBrush, r2)
        Else
            ' The colour swatch uses the colour of pen 0, and its brush is disposed after each
            ' draw.
            Using b As New SolidBrush(m_Pen(0).Color)
                gr.FillRectangle(b, r2)
            End Using

        End If
        gr.DrawString(m_sName, Functions.ListFont, Brushes.Black, Left + m_rect.Height + 4, Top - (5) + (m_rect.Height / 2))

    End Sub

    Public Overrides Sub DrawActivItem(ByRef gr As System.Drawing.Graphics)
        DrawItem(gr)
        ' Marks the active entry with a red frame one pixel outside its rectangle.
        gr.DrawRectangle(Pens.Red, Left - 1, Top - 1, m_rect.Width + 2, m_rect.Height + 2)
    End Sub

#End Region

End Class
