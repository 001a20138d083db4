''' <summary>
''' Holds a page layout (page size, margins, header and footer heights, column gap and display
''' flags) and derives from it the printable, header, footer and column rectangles, plus 52 letter
''' tabs down the page edges. Every setter of a layout measure calls Berechnen, so the derived
''' rectangles always follow the last change. The line flags, the alpha flag and the starting page
''' number are stored without recalculating. DrawOutlines and DrawSample render the layout as red
''' outlines or as a scaled thumbnail, while getRegister and DrawRegister place a letter tab on the
''' left or right edge. Save and Load persist the inputs by line position in Page.cfg in the startup
''' directory, and CopyMe builds a new instance by copying the inputs and recalculating.
''' </summary>
<Serializable()> Public Class clsSeitenmaße
    Inherits vItem

    ' Rechtecke
    Private m_RecSeite As RectangleF = New RectangleF()
    Private m_RecKopf As RectangleF = New RectangleF()
    Private m_RecFuß As RectangleF = New RectangleF()
    Private m_RecSpalteLinks As RectangleF = New RectangleF()
    Private m_RecSpalteRechts As RectangleF = New RectangleF()
    Private m_RecDruck As RectangleF = New RectangleF()

    ' interne Daten
    Private m_mehrSpaltig As Integer
    Private m_fKopfHöhe As Single
    Private m_fFußHöhe As Single
    Private m_fRandLinks As Single
    Private m_fRandRechts As Single
    Private m_fRandOben As Single
    Private m_fRandUnten As Single
    Private m_fMittenBreite As Single

    ' berechnete Daten
    Private m_fSpaltenBreite As Single
    Private m_fMittelLinieLeft As Single
    Private m_fSpaltenHöhe As Single

    Private m_nSeiteAndererFußText As Integer
    Private m_sAndererFußText As String

    ''' <summary>
    ''' True only when the footer text has a non-blank character; Berechnen keeps it in step with
    ''' m_sFußText.
    ''' </summary>
    Private m_bHatFußText As Boolean
    Private m_sFußText As String
    Private m_bMitKopfLinie As Boolean
    Private m_bMitMittellLinie As Boolean
    Private m_bMitAlpha As Boolean
    Private m_bMitRegister As Boolean
    Private m_nBeginneMitSeitenZahl As Integer

    Private m_RegisterFont As Font
    Private m_RegisterSampleFont As Font
    Private m_FußFont As Font
    ''' <summary>
    ''' Tab rectangles: indices 1 to 26 hold the left-edge tabs for A to Z, and 27 to 52 the
    ''' right-edge tabs; index 0 is never filled. All stay zero until InitRegisterGDI or
    ''' InitRegisterPDF runs.
    ''' </summary>
    Private aRegister(52) As RectangleF
    ''' <summary>
    ''' Default tab width, used whenever an init method receives a width of 0.
    ''' </summary>
    Private m_RegisterBreite As Single = 10

    Public Overrides Function MyTypes() As System.Type()
        Return New System.Type() {GetType(vItem), GetType(clsSeitenmaße)}
    End Function

    Public ReadOnly Property RecSeite() As RectangleF
        Get
            Return m_RecSeite
        End Get
    End Property
    Public ReadOnly Property RecKopf() As RectangleF
        Get
            Return m_RecKopf
        End Get
    End Property
    Public ReadOnly Property RecFuß() As RectangleF
        Get
            Return m_RecFuß
        End Get
    End Property
    Public ReadOnly Property RecSpalteLinks() As RectangleF
        Get
            Return m_RecSpalteLinks
        End Get
    End Property
    Public ReadOnly Property RecSpalteRechts() As RectangleF
        Get
            Return m_RecSpalteRechts
        End Get
    End Property
    Public ReadOnly Property RecDruck() As RectangleF
        Get
            Return m_RecDruck
        End Get
    End Property
    ''' <summary>
    ''' Changing a layout measure through these setters recomputes all derived rectangles at once
    ''' via Berechnen.
    ''' </summary>
    Public Property mehrSpaltig() As Integer
        Get
            Return m_mehrSpaltig
        End Get
        Set(ByVal Value As Integer)
            m_mehrSpaltig = Value
            Berechnen()
        End Set
    End Property
    Public Property fBreite() As Single
        Get
            Return m_RecSeite.Width
        End Get
        Set(ByVal Value As Single)
            m_RecSeite.Width = Value
            Berechnen()
        End Set
    End Property
    Public Property fHöhe() As Single
        Get
            Return m_RecSeite.Height
        End Get
        Set(ByVal Value As Single)
            m_RecSeite.Height = Value
            Berechnen()
        End Set
    End Property
    Public Property fKopfHöhe() As Single
        Get
            Return m_fKopfHöhe
        End Get
        Set(ByVal Value As Single)
            m_fKopfHöhe = Value
            Berechnen()
        End Set
    End Property
    Public Property fFußHöhe() As Single
        Get
            Return m_fFußHöhe
        End Get
        Set(ByVal Value As Single)
            m_fFußHöhe = Value
            Berechnen()
        End Set
    End Property
    Public Property fRandLinks() As Single
        Get
            Return m_fRandLinks
        End Get
        Set(ByVal Value As Single)
            m_fRandLinks = Value
            Berechnen()
        End Set
    End Property
    Public Property fRandRechts() As Single
        Get
            Return m_fRandRechts
        End Get
        Set(ByVal Value As Single)
            m_fRandRechts = Value
            Berechnen()
        End Set
    End Property
    Public Property fRandOben() As Single
        Get
            Return m_fRandOben
        End Get
        Set(ByVal Value As Single)
            m_fRandOben = Value
            Berechnen()
        End Set
    End Property
    Public Property fRandUnten() As Single
        Get
            Return m_fRandUnten
        End Get
        Set(ByVal Value As Single)
            m_fRandUnten = Value
            Berechnen()
        End Set
    End Property
    Public Property fMittenBreite() As Single
        Get
            Return m_fMittenBreite
        End Get
        Set(ByVal Value As Single)
            m_fMittenBreite = Value
            Berechnen()
        End Set
    End Property
    Public ReadOnly Property fSpaltenBreite() As Single
        Get
            Return m_fSpaltenBreite
        End Get
    End Property
    Public ReadOnly Property fMittelLinieLeft() As Single
        Get
            Return m_fMittelLinieLeft
        End Get
    End Property

    Public ReadOnly Property fSpaltenHöhe() As Single
        Get
            Return m_fSpaltenHöhe
        End Get
    End Property

    Public ReadOnly Property bHatFußText() As Boolean
        Get
            Return m_bHatFußText
        End Get
    End Property
    ''' <summary>
    ''' Stored trimmed; Berechnen then replaces an empty text by a single space, which still counts
    ''' as having no footer text.
    ''' </summary>
    Public Property sFußText() As String
        Get
            Return m_sFußText
        End Get
        Set(ByVal Value As String)
            m_sFußText = Trim(Value)
            Berechnen()
        End Set
    End Property
    ''' <summary>
    ''' The line flags and the alpha flag only affect drawing, so their setters skip Berechnen.
    ''' </summary>
    Public Property bMitKopfLinie() As Boolean
        Get
            Return m_bMitKopfLinie
        End Get
        Set(ByVal Value As Boolean)
            m_bMitKopfLinie = Value
        End Set
    End Property

    Public Property bMitMittellLinie() As Boolean
        Get
            Return m_bMitMittellLinie
        End Get
        Set(ByVal Value As Boolean)
            m_bMitMittellLinie = Value
        End Set
    End Property

    Public Property bMitAlpha() As Boolean
        Get
            Return m_bMitAlpha
        End Get
        Set(ByVal Value As Boolean)
            m_bMitAlpha = Value
        End Set
    End Property

    ''' <summary>
    ''' Turning the register on makes Berechnen rebuild the tab rectangles for the current page
    ''' size.
    ''' </summary>
    Public Property bMitRegister() As Boolean
        Get
            Return m_bMitRegister
        End Get
        Set(ByVal Value As Boolean)
            m_bMitRegister = Value
            Berechnen()
        End Set
    End Property
    ''' <summary>
    ''' First page number printed in the footer; only the drawing methods read it, so nothing is
    ''' recalculated.
    ''' </summary>
    Public Property nBeginneMitSeitenZahl() As Integer
        Get
            Return m_nBeginneMitSeitenZahl
        End Get
        Set(ByVal Value As Integer)
            m_nBeginneMitSeitenZahl = Value
        End Set
    End Property


    ''' <summary>
    ''' Each property assignment below runs Berechnen with only the fields set so far, so only the
    ''' last one sees the full layout. The defaults describe a 210 by 297 page with margins of 15,
    ''' header and footer of 11 and a gap of 10, in two-column mode.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        fBreite = 210
        fHöhe = 297
        fKopfHöhe = 11
        fFußHöhe = 11
        fRandLinks = 15
        fRandOben = 15
        fRandUnten = 15
        fRandRechts = 15
        fMittenBreite = 10
        m_nBeginneMitSeitenZahl = 1
        mehrSpaltig = 1
        bMitAlpha = True

        ' The fonts can be created after the layout calls because Berechnen does not use them;
        ' only the drawing methods do.
        m_FußFont = New Font("Arial", 4)
        m_RegisterFont = New Font("Arial", 25)
        m_RegisterSampleFont = New Font("Arial", 6)

        sName = "Seitenmaße"
    End Sub

    ''' <summary>
    ''' Derives every rectangle from page size, margins, header and footer heights and gap. With the
    ''' defaults, the printable area is 180 by 267 at (15,15), the header is 180 by 11 at (15,15),
    ''' and the column height is 267-22=245. In two-column mode each column is (180-10)/2=85 wide,
    ''' the left one at X 15 and the right one at X 15+10+85=110. The centre line lands at
    ''' 15+90=105, the middle of the gap.
    ''' </summary>
    Private Sub Berechnen()
        '-- Das Seitenrechteck
        m_RecSeite.X = 0
        m_RecSeite.Y = 0

        '-- Das Druck Rechteck
        m_RecDruck.Width = m_RecSeite.Width - (m_fRandLinks + m_fRandRechts)
        m_RecDruck.Height = m_RecSeite.Height - (m_fRandOben + m_fRandUnten)
        m_RecDruck.X = m_fRandLinks
        m_RecDruck.Y = m_fRandOben

        '-- Das Kopf Rechteck
        m_RecKopf.Width = m_RecDruck.Width
        m_RecKopf.Height = m_fKopfHöhe
        m_RecKopf.X = m_fRandLinks
        m_RecKopf.Y = m_fRandOben

        '-- Das Fuß Rechteck
        m_RecFuß.Width = m_RecDruck.Width
        m_RecFuß.Height = m_fFußHöhe
        m_RecFuß.X = m_fRandLinks
        ' The footer is anchored to the page bottom: Y is 297-(15+11)=271, which equals the column
        ' bottom 26+245, so the footer sits directly below the columns.
        m_RecFuß.Y = m_RecSeite.Height - (m_fRandUnten + m_fFußHöhe)

        m_fSpaltenHöhe = m_RecDruck.Height - (m_fFußHöhe + m_fKopfHöhe)

        ' Tabs span the whole page, not the printable area, and use top-edge Y values starting at
        ' 0.
        If m_bMitRegister Then InitRegisterGDI(m_RecSeite.Width, m_RecSeite.Height)
        '-- Die Spalten
        If m_mehrSpaltig = 1 Then
            m_fSpaltenBreite = (m_RecKopf.Width - m_fMittenBreite) / 2
            m_RecSpalteLinks.Width = m_fSpaltenBreite
            m_RecSpalteLinks.Height = m_fSpaltenHöhe
            m_RecSpalteLinks.X = m_RecDruck.X
            m_RecSpalteLinks.Y = m_RecDruck.Y + m_fKopfHöhe

            m_RecSpalteRechts.Width = m_fSpaltenBreite
            m_RecSpalteRechts.Height = m_RecSpalteLinks.Height
            m_RecSpalteRechts.X = m_RecDruck.X + m_fMittenBreite + m_RecSpalteLinks.Width
            m_RecSpalteRechts.Y = m_RecDruck.Y + m_fKopfHöhe

            m_fMittelLinieLeft = m_RecDruck.X + (m_RecDruck.Width / 2)
        Else
            m_fSpaltenBreite = m_RecKopf.Width

            m_RecSpalteLinks.Width = m_fSpaltenBreite
            m_RecSpalteLinks.Height = m_fSpaltenHöhe
            m_RecSpalteLinks.X = m_RecDruck.X
            m_RecSpalteLinks.Y = m_RecDruck.Y + m_fKopfHöhe

            m_RecSpalteRechts.Width = 0
            m_RecSpalteRechts.Height = 0
            m_RecSpalteRechts.X = 0
            m_RecSpalteRechts.Y = 0

            m_fMittelLinieLeft = 0
        End If

        ' VB string comparison treats Nothing as "", so an unset text also becomes a single space
        ' here.
        If m_sFußText = "" Then
            m_sFußText = " "
        End If
        m_bHatFußText = Trim(m_sFußText) <> ""
    End Sub

    ''' <summary>
    ''' Vertical line from the top of the columns down to the top of the footer, in the graphics'
    ''' current coordinates; in single-column mode it lies at X 0.
    ''' </summary>
    Public Sub DrawMittelLinie(ByRef gr As Graphics)
        Dim PageLine As New Pen(Color.Black, 0.2)
        gr.DrawLine(PageLine, m_fMittelLinieLeft, m_RecSpalteLinks.Top, m_fMittelLinieLeft, m_RecFuß.Top)
        PageLine.Dispose()
    End Sub
    ''' <summary>
    ''' Horizontal line across the printable width at the columns' top, which is the lower edge of
    ''' the header.
    ''' </summary>
    Public Sub DrawKopfLinie(ByRef gr As Graphics)
        Dim PageLine As New Pen(Color.Black, 0.2)
        gr.DrawLine(PageLine, m_RecDruck.Left, m_RecSpalteLinks.Top, m_RecDruck.Left + m_RecDruck.Width, m_RecSpalteLinks.Top)
        PageLine.Dispose()
    End Sub
    ''' <summary>
    ''' Red outline preview of every layout rectangle, the optional lines, the footer text and the
    ''' page number.
    ''' </summary>
    Public Sub DrawOutlines(ByRef gr As Graphics)
        Dim grState As Drawing2D.GraphicsState = gr.Save
        ' Shifts by the printable area's origin so its top-left corner lands at the graphics
        ' origin; the page rectangle then extends into negative coordinates.
        gr.TranslateTransform(-RecDruck.Left, -RecDruck.Top)
        Dim rotstift As New Pen(Color.Red, 0.2)
        Dim PageLine As New Pen(Color.Red, 0.2)

        '-- Die Rechtecke
        gr.DrawRectangle(rotstift, m_RecDruck.X, m_RecDruck.Y, m_RecDruck.Width, m_RecDruck.Height)
        gr.DrawRectangle(rotstift, m_RecFuß.X, m_RecFuß.Y, m_RecFuß.Width, m_RecFuß.Height)
        gr.DrawRectangle(rotstift, m_RecKopf.X, m_RecKopf.Y, m_RecKopf.Width, m_RecKopf.Height)
        gr.DrawRectangle(rotstift, m_RecSeite.X, m_RecSeite.Y, m_RecSeite.Width, m_RecSeite.Height)

        gr.DrawRectangle(rotstift, m_RecSpalteLinks.X, m_RecSpalteLinks.Y, m_RecSpalteLinks.Width, m_RecSpalteLinks.Height)
        gr.DrawRectangle(rotstift, m_RecSpalteRechts.X, m_RecSpalteRechts.Y, m_RecSpalteRechts.Width, m_RecSpalteRechts.Height)

        StringFormat.GenericTypographic.LineAlignment = StringAlignment.Far
        StringFormat.GenericTypographic.Alignment = StringAlignment.Center

        '-- Der Fußtext
        If m_bHatFußText Then
            StringFormat.GenericTypographic.LineAlignment = StringAlignment.Far
            StringFormat.GenericTypographic.Alignment = StringAlignment.Center
            ' Only the first character of the footer text is drawn, anchored at the centre line on
            ' the footer's bottom edge. m_bHatFußText is true only for non-blank text, so index 0
            ' exists.
            gr.DrawString(sFußText(0), m_FußFont, Brushes.Red, m_fMittelLinieLeft, _
                m_RecFuß.Top + m_RecFuß.Height, StringFormat.GenericTypographic)
        End If

        If m_bMitMittellLinie Then gr.DrawLine(PageLine, m_fMittelLinieLeft, m_RecSpalteLinks.Top, m_fMittelLinieLeft, m_RecFuß.Top)
        If m_bMitKopfLinie Then gr.DrawLine(PageLine, m_RecDruck.Left, m_RecSpalteLinks.Top, m_RecDruck.Left + m_RecDruck.Width, m_RecSpalteLinks.Top)

        StringFormat.GenericTypographic.LineAlignment = StringAlignment.Far
        StringFormat.GenericTypographic.Alignment = StringAlignment.Far
        ' Page number anchored at the footer's bottom-right corner.
        gr.DrawString(tStr(nBeginneMitSeitenZahl), m_FußFont, Brushes.Red, m_RecFuß.Left + m_RecFuß.Width, _
            m_RecFuß.Top + m_RecFuß.Height, StringFormat.GenericTypographic)
        ' Restores the saved state so the translation does not carry over to the caller's later
        ' drawing.
        gr.Restore(grState)

        PageLine.Dispose()
        rotstift.Dispose()
    End Sub

    ''' <summary>
    ''' Thumbnail of the layout scaled into width by height; bMitFarbigenFlächen controls whether
    ''' the printable area and columns are filled.
    ''' </summary>
    Public Sub DrawSample(ByRef gr As Graphics, ByVal width As Single, ByVal height As Single, Optional ByVal bMitFarbigenFlächen As Boolean = True)
        ' ZoomFaktor receives the target area reduced by 12 in each direction, together with the
        ' page size.
        Dim f As Single = ZoomFaktor(width - 12, height - 12, m_RecSeite.Width, m_RecSeite.Height)
        Dim PageLine As New Pen(Color.Black, 0.2)
        Dim rotstift As New Pen(Color.Red, 0.2)
        Dim grState As Drawing2D.GraphicsState = gr.Save

        ' The translation is applied first, so with the default prepend order each point is scaled
        ' by f and then moved by 4 unscaled units.
        gr.TranslateTransform(4, 4)
        gr.ScaleTransform(f, f)

        If bMitFarbigenFlächen Then
            gr.FillRectangle(Brushes.BlanchedAlmond, m_RecDruck)
            gr.FillRectangle(Brushes.Gray, m_RecSpalteLinks)
            gr.FillRectangle(Brushes.Gray, m_RecSpalteRechts)
        End If
        gr.DrawRectangle(PageLine, m_RecFuß.X, m_RecFuß.Y, m_RecFuß.Width, m_RecFuß.Height)

        StringFormat.GenericTypographic.LineAlignment = StringAlignment.Far
        StringFormat.GenericTypographic.Alignment = StringAlignment.Center

        If m_bMitAlpha Then
            StringFormat.GenericTypographic.LineAlignment = StringAlignment.Near
            StringFormat.GenericTypographic.Alignment = StringAlignment.Far
            ' Sample text for the alpha option, anchored at the top-right corner of the printable
            ' area.
            gr.DrawString("ABCD", m_FußFont, Brushes.Black, m_RecDruck.Left + m_RecDruck.Width, m_RecDruck.Top, StringFormat.GenericTypographic)
        End If
        If m_bHatFußText Then
            StringFormat.GenericTypographic.LineAlignment = StringAlignment.Far
            StringFormat.GenericTypographic.Alignment = StringAlignment.Center
            gr.DrawString(sFußText(0), m_FußFont, Brushes.Black, m_fMittelLinieLeft, _
                m_RecFuß.Top + m_RecFuß.Height, StringFormat.GenericTypographic)
        End If

        If m_bMitMittellLinie Then gr.DrawLine(rotstift, m_fMittelLinieLeft, m_RecSpalteLinks.Top, m_fMittelLinieLeft, m_RecFuß.Top)
        If m_bMitKopfLinie Then gr.DrawLine(rotstift, m_RecDruck.Left, m_RecSpalteLinks.Top, m_RecDruck.Left + m_RecDruck.Width, m_RecSpalteLinks.Top)

        StringFormat.GenericTypographic.LineAlignment = StringAlignment.Far
        StringFormat.GenericTypographic.Alignment = StringAlignment.Far
        gr.DrawString(tStr(nBeginneMitSeitenZahl), m_FußFont, Brushes.Black, m_RecFuß.Left + m_RecFuß.Width, _
            m_RecFuß.Top + m_RecFuß.Height, StringFormat.GenericTypographic)

        ' Tab samples use the rectangles Berechnen built through InitRegisterGDI, so they appear
        ' in page coordinates inside the scaled view.
        If m_bMitRegister Then DrawRegisterSample(gr)
        gr.Restore(grState)

        rotstift.Dispose()
        PageLine.Dispose()
    End Sub

    ''' <summary>
    ''' Width of each tab; the setter recalculates, so the tabs are rebuilt with the new width when
    ''' the register is on.
    ''' </summary>
    Public Property RegisterBreite() As Single
        Get
            Return m_RegisterBreite
        End Get
        Set(ByVal Value As Single)
            m_RegisterBreite = Value
            Berechnen()
        End Set
    End Property
    ''' <summary>
    ''' Same layout as InitRegisterGDI, but y is advanced before it is stored, so every tab's Y is
    ''' one item height larger. For height 297 each tab is about 11.42 tall: tab 1 gets Y about
    ''' 11.42 instead of 0, and tab 26 gets Y 297 instead of about 285.58. Berechnen never calls
    ''' this method.
    ''' </summary>
    Public Sub InitRegisterPDF(ByVal seitenBreite As Single, ByVal SeitenHöhe As Single, Optional ByVal RegisterBreite As Single = 0)
        Dim fHöheRegisterItem As Single = SeitenHöhe / 26
        Dim y As Single

        ' A width of 0, whether passed or defaulted, falls back to m_RegisterBreite.
        If RegisterBreite = 0 Then RegisterBreite = m_RegisterBreite

        y = 0.0
        For i As Integer = 1 To 26
            y += fHöheRegisterItem
            aRegister(i).Height = fHöheRegisterItem
            aRegister(i).Width = RegisterBreite
            aRegister(i).Y = y
            aRegister(i).X = 0
        Next i
        y = 0.0
        For i As Integer = 1 + 26 To 52
            y += fHöheRegisterItem
            aRegister(i).Height = fHöheRegisterItem
            aRegister(i).Width = RegisterBreite
            aRegister(i).Y = y
            ' Right-edge tabs end flush with the given page width.
            aRegister(i).X = seitenBreite - RegisterBreite
        Next i
    End Sub
    ''' <summary>
    ''' Splits the full page height into 26 equal tabs per side, each starting where the previous
    ''' one ended, from Y 0. Berechnen calls this with the page size whenever the register is on,
    ''' which overwrites any layout made by a direct call with other sizes.
    ''' </summary>
    Public Sub InitRegisterGDI(ByVal seitenBreite As Single, ByVal SeitenHöhe As Single, Optional ByVal RegisterBreite As Single = 0)
        Dim fHöheRegisterItem As Single = SeitenHöhe / 26
        Dim y As Single
        If RegisterBreite = 0 Then RegisterBreite = m_RegisterBreite

        y = 0.0
        For i As Integer = 1 To 26
            aRegister(i).Height = fHöheRegisterItem
            aRegister(i).Width = RegisterBreite
            aRegister(i).Y = y
            aRegister(i).X = 0
            y += fHöheRegisterItem
        Next i

        y = 0.0
        For i As Integer = 1 + 26 To 52
            aRegister(i).Height = fHöheRegisterItem
            aRegister(i).Width = RegisterBreite
            aRegister(i).Y = y
            aRegister(i).X = seitenBreite - RegisterBreite
            y += fHöheRegisterItem
        Next i
    End Sub

    ''' <summary>
    ''' Maps a letter to its tab: the first character, uppercased, selects A to Z, anything outside
    ''' that range falls back to A, and the right side is offset by 26. For example, "c" gives code
    ''' 67 and index 3, so the result is aRegister(3) on the left or aRegister(29) on the right.
    ''' </summary>
    Public Function getRegister(ByVal sBuchstabe As String, ByVal bLinkeSeite As Boolean) As System.Drawing.RectangleF
        Dim i As Integer
        ' An empty string leaves the function without a Return, so the result is an all-zero
        ' RectangleF.
        If sBuchstabe = "" Then Exit Function
        i = AscW(sBuchstabe.ToUpper)
        If i < 65 Or i > 90 Then i = 65
        i = i - 64
        If bLinkeSeite Then
            Fehler(sBuchstabe.ToUpper & " " & i & " " & aRegister(i).ToString)
            Return aRegister(i)
        Else
            Fehler(sBuchstabe.ToUpper & " " & i & " " & aRegister(i).ToString)
            Return aRegister(i + 26)
        End If
    End Function
    ''' <summary>
    ''' Fills the tab black and centres the string in white inside it. The label is the string as
    ''' passed, so a non-letter input still shows its own text on the A tab.
    ''' </summary>
    Public Sub DrawRegister(ByRef gr As Graphics, ByVal sBuchstabe As String, ByVal bLinkeSeite As Boolean)
        Dim r As RectangleF = getRegister(sBuchstabe, bLinkeSeite)
        gr.FillRectangle(Brushes.Black, r)
        StringFormat.GenericTypographic.LineAlignment = StringAlignment.Center
        StringFormat.GenericTypographic.Alignment = StringAlignment.Center
        gr.DrawString(sBuchstabe, m_RegisterFont, Brushes.White, r.X + (r.Width / 2), r.Y + (r.Height / 2), StringFormat.GenericTypographic)
    End Sub

    ''' <summary>
    ''' Draws all 52 tabs, lettered A to Z on the left edge and A to Z again on the right, matching
    ''' getRegister's indexing.
    ''' </summary>
    Private Sub DrawRegisterSample(ByRef gr As Graphics)
        Dim buchstabe As Integer = 65
        StringFormat.GenericTypographic.LineAlignment = StringAlignment.Center
        StringFormat.GenericTypographic.Alignment = StringAlignment.Center

        For z As Integer = 1 To 52
            gr.FillRectangle(Brushes.Black, aRegister(z))
            gr.DrawString(Chr(buchstabe), m_RegisterSampleFont, Brushes.White, aRegister(z).X + (aRegister(z).Width / 2), aRegister(z).Y + (aRegister(z).Height / 2), StringFormat.GenericTypographic)
            buchstabe += 1
            ' Wraps after Z so tab 27 restarts at A.
            If buchstabe = Asc("Z") + 1 Then buchstabe = Asc("A")
        Next z
    End Sub

    ''' <summary>
    ''' Writes the settings as "key;value" lines in a fixed order to Page.cfg in the startup
    ''' directory, replacing the file. Load reads by position, so the order here and in Load must
    ''' stay in step; RegisterBreite is not written.
    ''' </summary>
    Public Sub Save()
        Dim fs1 As IO.StreamWriter
        Dim fd As String
        ' ChDir changes the process's current directory, and it stays changed after this method
        ' returns.
        ChDir(Application.StartupPath)
        fd = "Page.cfg"
        fs1 = New IO.StreamWriter(fd, False, System.Text.Encoding.UTF8)

        fs1.WriteLine("Spalten;" & m_mehrSpaltig)
        ' CInt rounds measures to whole numbers, with halves going to the nearest even number, so
        ' fractional sizes are lost on a save and load round trip.
        fs1.WriteLine("Breite;" & CInt(m_RecSeite.Width))
        fs1.WriteLine("Höhe;" & CInt(m_RecSeite.Height))
        fs1.WriteLine("Oben;" & CInt(m_fRandOben))
        fs1.WriteLine("Unten;" & CInt(m_fRandUnten))
        fs1.WriteLine("Links;" & CInt(m_fRandLinks))
        fs1.WriteLine("Rechts;" & CInt(m_fRandRechts))
        fs1.WriteLine("Kopf;" & CInt(m_fKopfHöhe))
        fs1.WriteLine("Fuß;" & CInt(m_fFußHöhe))
        fs1.WriteLine("MitteBreite;" & CInt(m_fMittenBreite))
        fs1.WriteLine("FußText;" & m_sFußText)
        ' CInt of a Boolean writes -1 for True and 0 for False; Load turns these back with CBool.
        fs1.WriteLine("Mit KopfLinie;" & CInt(m_bMitKopfLinie))
        fs1.WriteLine("Mit MittellLinie;" & CInt(m_bMitMittellLinie))
        fs1.WriteLine("Beginne mit Seiten Zahl;" & m_nBeginneMitSeitenZahl)
        fs1.WriteLine("Mit Alpha;" & CInt(m_bMitAlpha))
        fs1.WriteLine("Mit Register;" & CInt(m_bMitRegister))

        fs1.Close()

    End Sub
    ''' <summary>
    ''' Reads Page.cfg by line position, ignoring the keys, and recalculates once all fields are
    ''' set.
    ''' </summary>
    Public Sub Load()
        Dim fs1 As IO.StreamReader
        Dim fd As String
        ChDir(Application.StartupPath)
        fd = "Page.cfg"
        ' A missing file is first created from the current values, so that first Load just reads
        ' them back.
        If Not FileExists(fd) Then Save()
        fs1 = New IO.StreamReader(fd, System.Text.Encoding.UTF8)

        ' The column line is read and discarded, so mehrSpaltig keeps its current value.
        fs1.ReadLine()
        ' Each line is trimmed and split on ";", and the part after the first separator is parsed
        ' with Val; a line without ";" makes the index 1 lookup throw.
        m_RecSeite.Width = Val(Split(Trim(fs1.ReadLine), ";")(1))
        m_RecSeite.Height = Val(Split(Trim(fs1.ReadLine), ";")(1))
        m_fRandOben = Val(Split(Trim(fs1.ReadLine), ";")(1))
        m_fRandUnten = Val(Split(Trim(fs1.ReadLine), ";")(1))
        m_fRandLinks = Val(Split(Trim(fs1.ReadLine), ";")(1))
        m_fRandRechts = Val(Split(Trim(fs1.ReadLine), ";")(1))
        m_fKopfHöhe = Val(Split(Trim(fs1.ReadLine), ";")(1))
        m_fFußHöhe = Val(Split(Trim(fs1.ReadLine), ";")(1))
        m_fMittenBreite = Val(Split(Trim(fs1.ReadLine), ";")(1))
        ' Goes through the setter, so the text is trimmed and an early Berechnen runs. A footer
        ' text containing ";" loses everything from that separator on.
        sFußText = Split(Trim(fs1.ReadLine), ";")(1)
        m_bMitKopfLinie = CBool(CInt(Split(Trim(fs1.ReadLine), ";")(1)))
        m_bMitMittellLinie = CBool(CInt(Split(Trim(fs1.ReadLine), ";")(1)))
        m_nBeginneMitSeitenZahl = CInt(Split(Trim(fs1.ReadLine), ";")(1))
        m_bMitAlpha = CBool(CInt(Split(Trim(fs1.ReadLine), ";")(1)))
        m_bMitRegister = CBool(CInt(Split(Trim(fs1.ReadLine), ";")(1)))

        ' One final recalculation after all raw fields are in place.
        Berechnen()
        fs1.Close()

    End Sub

    ''' <summary>
    ''' Starts from a fresh instance with constructor defaults, copies the input fields directly,
    ''' then recalculates, so the copy's rectangles and tabs are derived anew. Its fonts and sName
    ''' remain those set by the constructor.
    ''' </summary>
    Public Overrides Function CopyMe() As vItem
        Dim ret As New clsSeitenmaße
        ret.m_mehrSpaltig = m_mehrSpaltig
        ret.m_RecSeite.Width = m_RecSeite.Width
        ret.m_RecSeite.Height = m_RecSeite.Height
        ret.m_fRandLinks = m_fRandLinks
        ret.m_fRandOben = m_fRandOben
        ret.m_fRandRechts = m_fRandRechts
        ret.m_fRandUnten = m_fRandUnten
        ret.m_fFußHöhe = m_fFußHöhe
        ret.m_fKopfHöhe = m_fKopfHöhe
        ret.m_fMittenBreite = m_fMittenBreite
        ret.m_sFußText = m_sFußText
        ret.m_bMitKopfLinie = bMitKopfLinie
        ret.m_bMitMittellLinie = m_bMitMittellLinie
        ret.m_nBeginneMitSeitenZahl = m_nBeginneMitSeitenZahl
        ret.m_bMitAlpha = bMitAlpha
        ret.m_bMitRegister = m_bMitRegister
        ret.m_RegisterBreite = m_RegisterBreite
        ret.Berechnen()
        Return ret
    End Function

    ''' <summary>
    ''' Draws nothing; this item is rendered through DrawOutlines, DrawSample and the register
    ''' methods.
    ''' </summary>
    Public Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)
    End Sub
End Class
