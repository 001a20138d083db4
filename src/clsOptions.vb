' Holds the serializable drawing settings for the hex map: overlay picture magnification, border,
' grid, hex-number and centre-dot colours and sizes, and visibility flags. Pens and brushes are
' NonSerialized. They are built from the stored colours and widths in three places:
' SetDefaultOptions for a new set, CopyMe for a duplicate, and AfterDeserializing after loading.
' Each of those three must therefore create every GDI object the drawing code uses. The border
' flag and the version have no fields of their own and live in opt_numbers.
Option Explicit On
Option Strict On

#Region " Imports "

Imports System.Runtime.Serialization
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

#End Region '" Imports "

<Serializable()> Public Class clsOptions

#Region " Options (wird alles serialisiert ) "

  Public opt_HexNumberStyle As eHexNumberStyle

  ''' <summary>
  ''' clsPictureOverlay divides underlay and top-layer image sizes by this value; with the default
  ''' 4, a 400 by 200 pixel image is placed as 100 by 50.
  ''' </summary>
  Public opt_BildVergrößerungsFaktor As Integer
  Public opt_PictureChangeColor As Color

  'Um den Typ, die Version und die anderen Anzahl der Zahlenwerte in den properties speichern zu können

  Public opt_numbers() As Integer '(0) Mit Rand / (1) Version
  Public opt_floats() As Single
  Public opt_colors() As Color

  Public opt_TopBorderColor As Color 'Karte Rand
  <NonSerialized()> Public opt_TopBorderPen As Pen

  Public opt_LeftBorderColor As Color 'Karte Rand
  <NonSerialized()> Public opt_LeftBorderPen As Pen

  'Hexagon Gitter
  <NonSerialized()> Public opt_HexGridPen As Pen
  Public opt_HexGridColor As Color
  Public opt_HexGridWidth As Single

  'Zahlen Einzeichnen
  <NonSerialized()> Public opt_HexNumberBrush As SolidBrush
  Public opt_HexNumberColor As Color
  Public opt_HexNumberFont As Font
  Public opt_HexNumberStartRow As Integer
  Public opt_HexNumberStartCol As Integer
  Public opt_HexNumberAbstand As Single

  <NonSerialized()> Public opt_centerdotBrush As SolidBrush
  Public opt_centerdotColor As Color
  Public opt_centerdotWidth As Single

  Public opt_bShowCenterDots As Boolean = True
  Public opt_bShowHexNumbers As Boolean = True
  Public opt_bShowHexGrid As Boolean = True

  ''' <summary>
  ''' Read by the border pens when SetDefaultOptions or AfterDeserializing builds them, so it must
  ''' be set before those run.
  ''' </summary>
  Public fRandBreite As Single

#End Region

#Region " Properties "

  Public Property opt_bMitRand() As Boolean
    Get
      If opt_numbers Is Nothing Then
        Return False
      End If
      ' Any non-zero value counts as True; the setter stores CInt(True), which is -1 in Visual
      ' Basic.
      Return opt_numbers(0) <> 0
    End Get
    Set(ByVal value As Boolean)
      If opt_numbers Is Nothing Then
        ReDim opt_numbers(10)
      End If
      opt_numbers(0) = CInt(value)
    End Set
  End Property

  Public Property opt_nVersion() As Integer
    Get
      If opt_numbers Is Nothing Then
        ' Without a numbers array the version reads as 10, but an allocated array whose slot 1 was
        ' never written reads 0.
        Return 10
      End If
      Return opt_numbers(1)
    End Get
    Set(ByVal value As Integer)
      If opt_numbers Is Nothing Then
        ReDim opt_numbers(10)
      End If
      opt_numbers(1) = value
    End Set
  End Property

#End Region

#Region " Functions "

  Public Sub SetDefaultOptions()
    opt_bMitRand = True
    opt_BildVergrößerungsFaktor = 4
    opt_PictureChangeColor = Color.Black

    opt_TopBorderColor = Color.Brown
    opt_LeftBorderColor = Color.BurlyWood
    opt_TopBorderPen = New Pen(opt_TopBorderColor, fRandBreite)
    opt_LeftBorderPen = New Pen(opt_LeftBorderColor, fRandBreite)
    opt_TopBorderPen.EndCap = LineCap.Triangle
    opt_TopBorderPen.StartCap = LineCap.Triangle
    opt_LeftBorderPen.EndCap = LineCap.Triangle
    opt_LeftBorderPen.StartCap = LineCap.Triangle

    ' A map width of 50 or more gets numbers with a dot, narrower maps get letters plus numbers;
    ' the style is set before Projekt.Make_HexNames is called.
    If Projekt.fnr_Kartenbreite >= 50 Then
      opt_HexNumberStyle = eHexNumberStyle.NummernMitPunkt
    Else
      opt_HexNumberStyle = eHexNumberStyle.BuchstabenUndNummern
    End If

    Projekt.Make_HexNames()

    opt_HexGridColor = Color.Black
    opt_HexGridWidth = 0.3F
    opt_HexGridPen = New Pen(opt_HexGridColor, opt_HexGridWidth)

    opt_HexNumberColor = Color.Gray
    opt_HexNumberFont = New Font("Arial", 6, FontStyle.Bold)
    opt_HexNumberBrush = New SolidBrush(opt_HexNumberColor)

    opt_centerdotColor = Color.Yellow
    opt_centerdotBrush = New SolidBrush(opt_centerdotColor)
    opt_centerdotWidth = 1
  End Sub

  Public Function CopyMe() As clsOptions
    ' Builds a copy with its own pens, brushes and font. opt_numbers is not copied: assigning
    ' opt_bMitRand allocates a fresh array, so the copy's opt_nVersion reads 0, and opt_floats and
    ' opt_colors stay Nothing.
    Dim options As New clsOptions
    options.opt_BildVergrößerungsFaktor = Me.opt_BildVergrößerungsFaktor
    options.opt_PictureChangeColor = Me.opt_PictureChangeColor
    options.opt_HexNumberStyle = Me.opt_HexNumberStyle
    options.opt_bMitRand = Me.opt_bMitRand
    options.fRandBreite = Me.fRandBreite

    options.opt_TopBorderColor = Me.opt_TopBorderColor
    options.opt_LeftBorderColor = Me.opt_LeftBorderColor
    ' The copy's border pens take their width from Projekt.fRandBreite, while its fRandBreite
    ' field is copied from this instance.
    options.opt_TopBorderPen = New Pen(Me.opt_TopBorderColor, Projekt.fRandBreite)
    options.opt_LeftBorderPen = New Pen(Me.opt_LeftBorderColor, Projekt.fRandBreite)
    options.opt_TopBorderPen.EndCap = LineCap.Triangle
    options.opt_TopBorderPen.StartCap = LineCap.Triangle
    options.opt_LeftBorderPen.EndCap = LineCap.Triangle
    options.opt_LeftBorderPen.StartCap = LineCap.Triangle

    options.opt_HexGridColor = Me.opt_HexGridColor
    options.opt_HexGridWidth = Me.opt_HexGridWidth
    options.opt_HexGridPen = New Pen(Me.opt_HexGridColor, Me.opt_HexGridWidth)

    options.opt_HexNumberColor = Me.opt_HexNumberColor
    ' Requires opt_HexNumberFont to be set, as SetDefaultOptions does; the font is recreated from
    ' its family name, point size and style.
    options.opt_HexNumberFont = New Font(Me.opt_HexNumberFont.FontFamily.Name, _
                                         Me.opt_HexNumberFont.SizeInPoints, _
                                         Me.opt_HexNumberFont.Style)
    options.opt_HexNumberBrush = New SolidBrush(Me.opt_HexNumberColor)

    options.opt_centerdotColor = Me.opt_centerdotColor
    options.opt_centerdotBrush = New SolidBrush(Me.opt_centerdotColor)
    options.opt_centerdotWidth = Me.opt_centerdotWidth

    options.opt_bShowCenterDots = Me.opt_bShowCenterDots
    options.opt_bShowHexNumbers = Me.opt_bShowHexNumbers
    options.opt_bShowHexGrid = Me.opt_bShowHexGrid
    options.opt_HexNumberStartRow = Me.opt_HexNumberStartRow
    options.opt_HexNumberStartCol = Me.opt_HexNumberStartCol
    options.opt_HexNumberAbstand = Me.opt_HexNumberAbstand

    Return options


  End Function

#End Region

#Region " PicListPicture "

  ''' <summary>
  ''' Runs after the serializer has restored the fields and recreates the NonSerialized pens and
  ''' brushes from the restored colours and widths; the border pens get the same triangle caps as in
  ''' SetDefaultOptions.
  ''' </summary>
  <OnDeserialized()> _
  Private Sub AfterDeserializing(ByVal context As StreamingContext)
    Me.opt_HexGridPen = New Pen(Me.opt_HexGridColor, Me.opt_HexGridWidth)
    Me.opt_HexNumberBrush = New SolidBrush(Me.opt_HexNumberColor)
    Me.opt_centerdotBrush = New SolidBrush(Me.opt_centerdotColor)

    opt_TopBorderPen = New Pen(opt_TopBorderColor, fRandBreite)
    opt_LeftBorderPen = New Pen(opt_LeftBorderColor, fRandBreite)
    opt_TopBorderPen.EndCap = LineCap.Triangle
    opt_TopBorderPen.StartCap = LineCap.Triangle
    opt_LeftBorderPen.EndCap = LineCap.Triangle
    opt_LeftBorderPen.StartCap = LineCap.Triangle

  End Sub

#End Region

End Class
