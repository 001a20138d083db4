'Alle Sub-, Function- und Deklarationen müssen in Modulen stehen!
Module Functions

#Region "Klasse und Serialisier-Funktionen"
    ''' <summary>
    ''' Removes the file SaveXML writes for this item, named sName plus .xml in the current
    ''' directory.
    ''' </summary>
    Sub DeleteXML(ByRef v As vItem)
        DeleteFile(v.sName & ".xml")
    End Sub


    ''' <summary>
    ''' FileMode.Create truncates an existing file of the same name, so each save replaces the
    ''' previous one.
    ''' </summary>
    Sub SaveXML(ByRef v As vItem)
        ' Create a FileStream to write with.

        ' Create an XmlSerializer instance (this can throw an exception).

        Dim fs As New IO.FileStream(v.sName & ".xml", IO.FileMode.Create)
        Dim xs As System.Xml.Serialization.XmlSerializer
        Try
            ' The extra types from MyTypes let the serializer write derived objects that a vItem
            ' holds; ReadXML(v) passes the same list so the file can be read back.
            xs = New System.Xml.Serialization.XmlSerializer(GetType(vItem), v.MyTypes)

            ' Serialize this class, and close the FileStream.
            xs.Serialize(fs, v)
        Finally
            fs.Close()
        End Try
    End Sub



    ''' <summary>
    ''' Reads the fixed file Seitenmaße.xml from the current directory, with cls1 and vItem as the
    ''' known extra types.
    ''' </summary>
    Function ReadXML(ByVal cls1 As Type) As vItem
        Dim fs As New IO.FileStream("Seitenmaße.xml", IO.FileMode.Open)
        Dim xs As System.Xml.Serialization.XmlSerializer
        Dim aTypes() As Type = {cls1, GetType(vItem)}
        xs = New System.Xml.Serialization.XmlSerializer(GetType(vItem), aTypes)

        ' Deserialize this class, and close the FileStream.
        Dim v As vItem = xs.Deserialize(fs)
        fs.Close()
        Return v

    End Function
    ''' <summary>
    ''' Same fixed file, but the caller names both extra types.
    ''' </summary>
    Function ReadXML(ByVal cls1 As Type, ByVal cls2 As Type) As vItem
        Dim fs As New IO.FileStream("Seitenmaße.xml", IO.FileMode.Open)
        Dim xs As System.Xml.Serialization.XmlSerializer
        Dim aTypes() As Type = {cls1, cls2}
        xs = New System.Xml.Serialization.XmlSerializer(GetType(vItem), aTypes)

        ' Deserialize this class, and close the FileStream.
        Dim v As vItem = xs.Deserialize(fs)
        fs.Close()
        Return v

    End Function
    ''' <summary>
    ''' Only sName and MyTypes of v are used; the deserialized data comes back as a new instance,
    ''' and v itself is not filled.
    ''' </summary>
    Function ReadXML(ByRef v As vItem) As vItem

        Dim fs As New IO.FileStream(v.sName & ".xml", IO.FileMode.Open)
        Dim xs As System.Xml.Serialization.XmlSerializer
        xs = New System.Xml.Serialization.XmlSerializer(GetType(vItem), v.MyTypes())

        ' Deserialize this class, and close the FileStream.
        Dim v1 As vItem = xs.Deserialize(fs)
        fs.Close()
        Return v1

    End Function
    Sub DebugTypes(ByRef t As Type())
        Dim i As Integer
        Dim t1 As Type
        For i = 0 To UBound(t)
            t1 = t(i)

        Next

    End Sub

    Function getTypeAsString(ByRef o As Object) As String
        Return o.GetType.Name
    End Function
    ''' <summary>
    ''' Short type name without namespace, the same key clsIDVergeber uses.
    ''' </summary>
    Function getTypeOf(ByRef o As Object) As String
        Return o.GetType.Name
    End Function
    Function getNameOf(ByRef o As Object) As String
        Return o.ToString()
    End Function

#End Region
#Region "Statusleiste"
    Public StatusWork As ToolStripStatusLabel
    Public StatusTime As ToolStripStatusLabel

    ''' <summary>
    ''' Both status helpers do nothing until the form assigns its labels to StatusWork and
    ''' StatusTime.
    ''' </summary>
    Sub MainStatus(ByVal s As String)
        If StatusWork Is Nothing Then Exit Sub
        StatusWork.Text = s
    End Sub
    Sub LeftStatus(ByVal s As String)
        If StatusTime Is Nothing Then Exit Sub
        StatusTime.Text = s
    End Sub
#End Region

#Region "Dialoge"
    Sub fileerror(ByRef s As String)
        MsgBox("kann " & s & "nicht finden " & vbCrLf & "Programm wird beendet..",
               MsgBoxStyle.Critical)
    End Sub

#End Region

#Region "Rechnen"

    ''' <summary>
    ''' Counts how many whole multiples of small fit into big: 17 and 5 give 15 / 5 = 3. Removing
    ''' the remainder first makes the division exact, so the conversion to Integer does not round.
    ''' </summary>
    Function stutzen(ByRef big As Integer, ByVal small As Integer) As Integer
        'Abrunden von big nach small
        Dim x As Single
        x = big - big Mod small
        Return (x / small)

    End Function

    ''' <summary>
    ''' Same with a fractional divisor: 17 and 2.5 give 17 Mod 2.5 = 2, then 15 / 2.5 = 6.
    ''' </summary>
    Function stutzen(ByRef big As Integer, ByVal small As Double) As Integer
        Dim x As Double
        x = big - big Mod small
        Return (x / small)

    End Function

#End Region

#Region "Auswertung Parameterliste"

    ''' <summary>
    ''' Returns the text between the first opening and the first closing parenthesis.
    ''' </summary>
    Private Function sGetParameter(ByVal sLine As String) As String
        sGetParameter = sAusschneiden(sLine, "(", ")")
    End Function

    ''' <summary>
    ''' Uses the first occurrence of each delimiter. Without a start delimiter, pos1 is 0 and the
    ''' text from the beginning up to the end delimiter comes back, e.g. abc from abc).
    ''' </summary>
    Private Function sAusschneiden(ByVal sLine As String, ByVal sDelimeterStart As String, ByVal sDelimeterEnd As String) As String
        Dim pos1 As Integer, pos2 As Integer

        pos1 = InStr(sLine, sDelimeterStart)

        pos2 = InStr(sLine, sDelimeterEnd)

        ' For f(a,b): pos1 = 2, pos2 = 6, length 6 - 2 - 1 = 3, so Mid returns a,b.
        Dim nLength As Integer = pos2 - pos1 - 1

        sAusschneiden = Mid$(sLine, pos1 + 1, nLength)

    End Function

#End Region

#Region "Dialog und Fonts - Unterstützung"
    ''' <summary>
    ''' Shared instance, so the colour dialog keeps its settings between calls.
    ''' </summary>
    Public myColDialog As New ColorDialog
    Public ListFont As New Font("Arial", 8)
    ''' <summary>
    ''' fon is replaced only on OK; on cancel it keeps the caller's font and False is returned.
    ''' </summary>
    Function getFontFromDialog(ByRef fon As Font) As Boolean
        myFontDialog.Font = fon
        myFontDialog.FontMustExist = True
        myFontDialog.ShowColor = False
        myFontDialog.ShowEffects = True

        If myFontDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fon = myFontDialog.Font
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The colour dialog takes 16 custom colours, upper bound 15 (Mono rejects more).
    ''' </summary>
    Private m_Colors(15) As Integer

    ''' <summary>
    ''' White marks a free custom-colour slot. Before showing, every slot still at 0 is set to
    ''' white. A newly chosen colour not yet among the slots goes into the first white one. When no
    ''' slot is white, the colour is still returned but not remembered.
    ''' </summary>
    Public Function getColorFromDialog(ByVal inCol As Color, ByRef outCol As Color) As Boolean
        Dim bOldColor As Boolean = False

        For i = 0 To UBound(m_Colors)
            ' Comparing an Integer with Nothing tests for 0, which is also the Win32 value of
            ' black, so a black slot is turned white here.
            If m_Colors(i) = Nothing Then
                m_Colors(i) = ColorTranslator.ToWin32(Color.White)
            End If
        Next
        myColDialog.FullOpen = True
        myColDialog.CustomColors = m_Colors
        myColDialog.Color = inCol

        myColDialog.AnyColor = True
        myColDialog.SolidColorOnly = False

        If myColDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            outCol = myColDialog.Color
            For i = 0 To UBound(m_Colors)
                ' Colours are compared as Win32 RGB integers, so alpha plays no part.
                If ColorTranslator.ToWin32(outCol) = m_Colors(i) Then
                    bOldColor = True
                End If
            Next
            If bOldColor = False Then
                For i = 0 To UBound(m_Colors)
                    If m_Colors(i) = ColorTranslator.ToWin32(Color.White) Then
                        m_Colors(i) = ColorTranslator.ToWin32(outCol)
                        Exit For
                    End If
                Next
            End If

            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Equal when red, green and blue match; the alpha channel is not part of the Win32 value.
    ''' </summary>
    Public Function gleicheColor(ByVal a As Color, ByVal b As Color) As Boolean
        If ColorTranslator.ToWin32(a) = ColorTranslator.ToWin32(b) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function randomColor() As Color
        ' Int(MaxValue * Rnd() + 1) lies between 1 and Integer.MaxValue. FromWin32 uses its low
        ' three bytes as red, green and blue, so the result is an opaque colour.
        Return ColorTranslator.FromWin32(Int((Integer.MaxValue * Rnd()) + 1))
    End Function

    Public Function ColorFromRGB(ByVal Rot As Integer, ByVal Grün As Integer, ByVal Blau As Integer) As Color
        ' RGB packs red in the low byte and blue in the high byte, the same layout FromWin32
        ' unpacks, so the components arrive unchanged.
        Return ColorTranslator.FromWin32(RGB(Rot, Grün, Blau))
    End Function

    Public Function ColorFromInt(ByVal nColor As Integer) As Color
        Return ColorTranslator.FromWin32(nColor)
    End Function

#End Region


#Region "Zufall"

    ''' <summary>
    ''' Rnd lies in [0, 1), so the result runs from 1 to n inclusive; RandNull below gives 0 to n -
    ''' 1.
    ''' </summary>
    Function RandEins(ByVal n As Integer) As Integer
        Return (CInt(Int(n * Rnd() + 1))) 'n = max
    End Function
    Function RandNull(ByVal n As Integer) As Integer
        Return (CInt(Int(n * Rnd()))) 'n = max
    End Function
    Function W6() As Integer
        Return (CInt(Int(6 * Rnd() + 1))) 'n = max
    End Function
    ''' <summary>
    ''' An odd roll of a six-sided die, 1, 3 or 5, gives True, so both results are equally likely.
    ''' </summary>
    Function RandBool() As Boolean
        If ungerade(W6()) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Same range as RandEins, 1 to x; the angle helpers below build on it.
    ''' </summary>
    Function WX(ByVal x As Integer) As Integer
        Return (CInt(Int(x * Rnd() + 1))) 'n = max
    End Function

    ''' <summary>
    ''' Uniform value from 0 up to, but not including, x.
    ''' </summary>
    Function WSingle(ByVal x As Single) As Single
        Return x * Rnd()
    End Function

#End Region

#Region "Datum - Zeit"

    ''' <summary>
    ''' Three months per quarter, e.g. May gives 2.
    ''' </summary>
    Function Quartal(ByVal d As Date) As Integer
        Select Case d.Month()
            Case 1, 2, 3 : Return 1
            Case 4, 5, 6 : Return 2
            Case 7, 8, 9 : Return 3
            Case 10, 11, 12 : Return 4
        End Select
    End Function
#End Region

#Region "Zahl -> Str"

    ''' <summary>
    ''' Words for 1 to 15; other values go through Str, which puts a space before non-negative
    ''' numbers, so 16 gives " 16 mal".
    ''' </summary>
    Function siMal(ByVal i As Integer) As String
        Select Case i
            Case 1 : Return "ein mal"
            Case 2 : Return "zwei mal"
            Case 3 : Return "drei mal"
            Case 4 : Return "vier mal"
            Case 5 : Return "fünf mal"
            Case 6 : Return "sechs mal"
            Case 7 : Return "sieben mal"
            Case 8 : Return "acht mal"
            Case 9 : Return "neun mal"
            Case 10 : Return "zehn mal"
            Case 11 : Return "elf mal"
            Case 12 : Return "zwölf mal"
            Case 13 : Return "dreizehn mal"
            Case 14 : Return "vierzehn mal"
            Case 15 : Return "fünfzehn mal"
            Case Else
                Return Str(i) & " mal"

        End Select
    End Function

    ''' <summary>
    ''' Number words for 0 to 15; anything else falls back to Str, e.g. 16 becomes " 16" with a
    ''' leading space and -3 becomes "-3".
    ''' </summary>
    Function sZahl(ByVal i As Long) As String
        Select Case i
            Case 0 To 15
                Select Case i
                    Case 0 : Return "Null"
                    Case 1 : Return "Eins"
                    Case 2 : Return "Zwei"
                    Case 3 : Return "Drei"
                    Case 4 : Return "Vier"
                    Case 5 : Return "Fünf"
                    Case 6 : Return "Sechs"
                    Case 7 : Return "Sieben"
                    Case 8 : Return "Acht"
                    Case 9 : Return "Neun"
                    Case 10 : Return "Zehn"
                    Case 11 : Return "Elf"
                    Case 12 : Return "Zwölf"
                    Case 13 : Return "Dreizehn"
                    Case 14 : Return "Vierzehn"
                    Case 15 : Return "Fünfzehn"
                End Select
            Case Else : Return Str(i)
        End Select
    End Function

#End Region

#Region "Controls"

#Region "Fehler in Control funktionen "

    ''' <summary>
    ''' Recursively clears TabStop on every control inside the form, including those in nested
    ''' containers, so Tab does not move focus between them; the form's own properties stay
    ''' unchanged.
    ''' </summary>
    Sub antiTab(ByRef f As Form)
        Dim c As Control

        For Each c In f.Controls
            antiT(c)
        Next

    End Sub

    Private Sub antiT(ByRef c As Control)
        c.TabStop = False
        Dim cc As Control
        For Each cc In c.Controls
            antiT(cc)
        Next

    End Sub

#End Region


#End Region

#Region "Speicher"

    ''' <summary>
    ''' Collecting again after each wait reclaims objects whose finalizers ran during that wait, so
    ''' memory held by finalizable objects is freed in one call.
    ''' </summary>
    Sub SpeicherFrei()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub


#End Region


#Region "FormulierTools"
    ''' <summary>
    ''' Text before the first space, e.g. ab from ab cd; a leading space gives an empty result, and
    ''' input without a space comes back unchanged.
    ''' </summary>
    Public Function sErstesWort(ByRef sIn As String) As String
        If InStr(sIn, " ") > 0 Then
            Return Split(sIn, " ")(0)
        End If
        Return sIn
    End Function
    ''' <summary>
    ''' Pads with zeros to one character less than nChars, so 7 with nChars 3 gets one zero and
    ''' becomes 07. When the input is already nChars long or longer, Fehler is called and Nothing is
    ''' returned.
    ''' </summary>
    Function sFührendeNullen(ByVal sInput As String, ByVal nChars As Integer) As String
        Dim nbenoetigt As Integer = nChars - sInput.Length - 1
        If nbenoetigt < 0 Then
            Fehler(New Exception)
            Exit Function
        ElseIf nbenoetigt = nChars Then
            Return sInput
        End If
        Dim sAnzahl As String = ""
        For i As Integer = 1 To nbenoetigt
            sAnzahl += "0"
        Next

        Return sAnzahl & sInput
    End Function

    ''' <summary>
    ''' Pads on the left with underscores to exactly nChars, e.g. ab with 5 gives ___ab. Empty input
    ''' comes back unchanged, and input longer than nChars calls Fehler and returns Nothing.
    ''' </summary>
    Function sAuffüllen(ByVal sInput As String, ByVal nChars As Integer) As String
        Dim nbenoetigt As Integer = nChars - sInput.Length
        If nbenoetigt < 0 Then
            Fehler(New Exception)
            Exit Function
        ElseIf nbenoetigt = nChars Then
            Return sInput
        End If
        Dim sAnzahl As String = ""
        For i As Integer = 1 To nbenoetigt
            sAnzahl += "_"
        Next

        Return sAnzahl & sInput
    End Function
    ''' <summary>
    ''' Str leaves a leading space for non-negative numbers; Trim removes it, so 5 gives 5 and -5
    ''' gives -5.
    ''' </summary>
    Function tStr(ByVal n As Integer) As String
        Return Trim(Str(n))
    End Function
    Function tStr(ByVal n As Long) As String
        Return Trim(Str(n))
    End Function
    Sub bSwitch(ByRef b As Boolean)
        If b Then
            b = False
        Else
            b = True
        End If
    End Sub
    Function gerade(ByVal spa As Integer) As Boolean
        If 0 = spa Mod 2 Then
            Return True
        End If
        Return False

    End Function
    ''' <summary>
    ''' Mod on Single keeps the fraction, so 4.0 counts as even but 3.5 and 4.5 do not.
    ''' </summary>
    Function gerade(ByVal spa As Single) As Boolean
        If 0 = spa Mod 2 Then
            Return True
        End If
        Return False

    End Function
    ''' <summary>
    ''' Tests for a non-zero remainder rather than 1, because Mod keeps the sign: -3 Mod 2 is -1,
    ''' which still counts as odd.
    ''' </summary>
    Function ungerade(ByVal spa As Integer) As Boolean
        If 0 <> spa Mod 2 Then
            Return True
        End If
        Return False

    End Function

#End Region

#Region "Bitmap"
    ''' <summary>
    ''' Opacity in percent for the five variants built below; index 0 is the fully opaque original.
    ''' </summary>
    Public TransLevels() As Integer = {100, 80, 40, 30, 10}

    Function GetImageFromFile(ByVal sFilename As String, ByRef outBMP As Image) As Boolean

        Try
            If FileExists(sFilename) And FileNotNull(sFilename) Then
                Using fs As New IO.FileStream(sFilename, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim bmp As Image = System.Drawing.Image.FromStream(fs, True)
                    If bmp IsNot Nothing Then
                        ' The copy is made while the stream is open, since the image may read
                        ' its pixels from it only now.
                        outBMP = New Bitmap(bmp)
                        bmp.Dispose()
                        Return True
                    Else
                        Return False
                    End If
                End Using
            Else
                Return False
            End If

        Catch ex As Exception
            Call Fehler(ex, sFilename)
            Return False
        End Try

    End Function

    Function GetTransparentImageFromFile(ByVal sFilename As String) As Image

        If FileExists(sFilename) And FileNotNull(sFilename) Then
            Dim fs As New IO.FileStream(sFilename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim bmp As Image = System.Drawing.Image.FromStream(fs, True)
            Dim bcopy As New Bitmap(bmp) 'Kopie 
            bcopy.MakeTransparent(Color.Black)
            fs.Close()

            Return bcopy
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' ImageArray must already hold at least five slots. Slot 0 keeps the passed image itself;
    ''' slots 1 to 4 get new copies at 80, 40, 30 and 10 percent opacity.
    ''' </summary>
    Sub make5TransparentImages(ByRef ImageArray() As Image, ByVal im As Image)
        ImageArray(0) = im
        For i = 1 To 4
            ImageArray(i) = SetImageAlpha(im, TransLevels(i))
        Next
    End Sub

    Sub make5TransparentSolidBrush(ByRef SolidBrushArray() As SolidBrush, ByVal col As Color)
        Dim i As Integer
        ' i is still 0 here, so slot 0 gets the unchanged colour.
        SolidBrushArray(i) = New SolidBrush(col)
        For i = 1 To 4
            ' Maps the percentage to an alpha between 0 and 255 with rounding, e.g. 80 percent to
            ' about 204.
            Dim t As Integer = 2.55 * TransLevels(i) + 0.5
            SolidBrushArray(i) = New SolidBrush(Color.FromArgb(t, col))
        Next
    End Sub

    Sub make5TransparentPen(ByRef PenArray() As Pen, ByVal col As Color, ByVal fPenWidth As Single)
        Dim i As Integer
        ' i is 0 on this line, so the pen at index 0 uses the unchanged colour; all five pens get
        ' the same width.
        PenArray(i) = New Pen(col, fPenWidth)
        For i = 1 To 4
            Dim t As Integer = 2.55 * TransLevels(i) + 0.5
            PenArray(i) = New Pen(Color.FromArgb(t, col), fPenWidth)
        Next
    End Sub

    ''' <summary>
    ''' Index 0 uses the original image and the others use alpha-faded copies from SetImageAlpha.
    ''' All five brushes draw their texture at a quarter of its size and repeat it to fill any area.
    ''' </summary>
    Sub make5TransparentTextureBrush(ByRef TextureBrushArray() As TextureBrush, ByRef m_image As Image)
        TextureBrushArray(0) = New TextureBrush(m_image)

        For i = 1 To 4
            TextureBrushArray(i) = New TextureBrush(SetImageAlpha(m_image, TransLevels(i)))
        Next

        For i = 0 To 4
            TextureBrushArray(i).ScaleTransform(0.25, 0.25)
            TextureBrushArray(i).WrapMode = Drawing2D.WrapMode.Tile
        Next
    End Sub


    Sub make5TransparentTexturePen(ByRef TexturePenArray() As Pen, ByRef m_image As Image, ByVal fPenWidth As Single)
        Dim uBrush As TextureBrush
        Dim i As Integer

        ' i is still 0, so this brush uses TransLevels(0) = 100, a full-opacity copy of the image
        ' rather than the image itself.
        uBrush = New TextureBrush(SetImageAlpha(m_image, TransLevels(i)))
        uBrush.ScaleTransform(0.25, 0.25)
        uBrush.WrapMode = Drawing2D.WrapMode.Tile

        TexturePenArray(0) = New Pen(uBrush, fPenWidth)

        For i = 1 To 4
            Dim uBrushLoop As New TextureBrush(SetImageAlpha(m_image, TransLevels(i)))
            uBrushLoop.ScaleTransform(0.25, 0.25)
            uBrushLoop.WrapMode = Drawing2D.WrapMode.Tile

            TexturePenArray(i) = New Pen(uBrushLoop, fPenWidth)
        Next
    End Sub

    ''' <summary>
    ''' Returns a new 32-bit ARGB bitmap of the same size with each pixel's alpha scaled by
    ''' nTransparentValue / 100, e.g. 40 gives 0.4. Red, green and blue pass through the identity
    ''' part of the matrix. The source image is neither changed nor disposed.
    ''' </summary>
    Function SetImageAlpha(ByVal Image As Image, ByVal nTransparentValue As Integer) As Image
        Dim fAlpha As Single = nTransparentValue
        Dim imgAttrs As New Imaging.ImageAttributes()
        'Define the color matrix.
        Dim clrMatrix As Imaging.ColorMatrix = New Imaging.ColorMatrix(New Single()() {New Single() {1, 0, 0, 0, 0}, New Single() {0, 1, 0, 0, 0}, New Single() {0, 0, 1, 0, 0}, New Single() {0, 0, 0, fAlpha / 100, 0}, New Single() {0, 0, 0, 0, 1}})

        'Set clrMatrix as the color matrix of imgAttrs.

        imgAttrs.SetColorMatrix(clrMatrix)
        ' Create a new bitmaps.
        Dim bmp As New Bitmap(Image.Width, Image.Height, Imaging.PixelFormat.Format32bppArgb)
        ' Create a graphics object based on the new bitmaps.
        ' Under Mono new and copied bitmaps have resolution 0, which SetResolution refuses.
        If Image.HorizontalResolution > 0 Then bmp.SetResolution(Image.HorizontalResolution, Image.VerticalResolution)

        Dim g As Graphics = Graphics.FromImage(bmp)
        ' Draw the image on the bitmaps, applying imgAttrs.
        g.DrawImage(Image, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, _
        Image.Width, Image.Height, GraphicsUnit.Pixel, imgAttrs)
        g.Dispose()
        imgAttrs.Dispose()
        Return bmp
    End Function


    ''' <summary>
    ''' Uses the smaller of the two ratios, so the drawing fits in both directions: a space of 200 x
    ''' 100 and a drawing of 400 x 100 give ratios of 0.5 and 1, so 0.5.
    ''' </summary>
    Function ZoomFaktor(ByVal wPlatz As Single, ByVal hPlatz As Single, ByVal wZeichnung As Single, ByVal hZeichnung As Single) As Single
        Dim fw As Single
        Dim fh As Single
        Dim f As Single

        fw = wPlatz / wZeichnung
        fh = hPlatz / hZeichnung
        If fh < fw Then
            f = fh
        Else
            f = fw
        End If

        Return f

    End Function

    ''' <summary>
    ''' Same fit rule as ZoomFaktor, keeping the image's aspect ratio; the scaled image is drawn
    ''' with its top-left corner at x, y and is not centred in w x h.
    ''' </summary>
    Sub ZoomBildAuf(ByRef gr As Graphics, ByRef m_image As Image, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single)
        Dim faktorHoehe As Double, faktorBreite As Double, zoomFaktor As Double
        Dim wImage As Single, hImage As Single
        faktorHoehe = h / m_image.Height
        faktorBreite = w / m_image.Width
        If faktorHoehe < faktorBreite Then ' Hochformat , Höhe auf Höhe bringen 
            zoomFaktor = faktorHoehe
        Else
            zoomFaktor = faktorBreite
        End If
        wImage = m_image.Width * zoomFaktor
        hImage = m_image.Height * zoomFaktor

        gr.DrawImage(m_image, x, y, wImage, hImage)

    End Sub
#End Region

#Region "Dialoge"
    Public myOpenFileDialog As New OpenFileDialog
    Public mySaveFileDialog As New SaveFileDialog
    Public myOpenFolderBrowserDialog As New FolderBrowserDialog
    Public myFontDialog As New FontDialog

    ''' <summary>
    ''' An empty start path falls back to the program folder; cancelling returns an empty string.
    ''' </summary>
    Function getFolder(Optional ByVal sStartPfad As String = "") As String
        extender.Enabled = False
        If sStartPfad = "" Then
            sStartPfad = sPfad
        End If

        myOpenFolderBrowserDialog.ShowNewFolderButton = True
        myOpenFolderBrowserDialog.SelectedPath = sStartPfad

        If myOpenFolderBrowserDialog.ShowDialog = DialogResult.OK Then

            Return myOpenFolderBrowserDialog.SelectedPath

        Else
            Return ""

        End If
    End Function

    ''' <summary>
    ''' The filter offers the given extension first and all files second; sFilename changes only on
    ''' OK.
    ''' </summary>
    Function getFile(ByVal sBeschreibung As String, ByVal sEndung As String, ByRef sFilename As String) As Boolean
        extender.Enabled = False
        ' Für Programm: AllgemeinUtilities
        myOpenFileDialog.Multiselect = False
        myOpenFileDialog.InitialDirectory = sPfad
        myOpenFileDialog.DefaultExt = sEndung
        myOpenFileDialog.Filter = sBeschreibung & " (*." & sEndung & " )|*." & sEndung & "|All files (*.*)|*.*"
        myOpenFileDialog.FilterIndex = 0
        myOpenFileDialog.RestoreDirectory = True

        If myOpenFileDialog.ShowDialog() = DialogResult.OK Then
            sFilename = myOpenFileDialog.FileName
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The program folder is made current first, so FolderExists resolves a relative sFolder
    ''' against it. The dialog then starts in that subfolder, or in the program folder if the
    ''' subfolder is missing. A new dialog is created on each call instead of using the shared one.
    ''' </summary>
    Function getBitmapFile(ByVal sBeschreibung As String, ByRef sFilename As String, ByVal sFolder As String) As Boolean
        ' Für Programm: AllgemeinUtilities
        ChangeToProgrammDrivePfad()
        extender.Enabled = True
        Dim myOpenFileDialogfotos As New OpenFileDialog
        myOpenFileDialogfotos.RestoreDirectory = False
        If FolderExists(sFolder) Then
            myOpenFileDialogfotos.InitialDirectory = sPfad & "\" & sFolder
        Else
            myOpenFileDialogfotos.InitialDirectory = sPfad
        End If
        myOpenFileDialogfotos.Filter = "Image Files(*.BMP;*.JPG;*.JPEG;*.TIF;*.TIFF;*.GIF;*.PNG)|*.BMP;*.JPG;*.JPEG;*.TIF;*.TIFF;*.GIF;*.PNG|All files (*.*)|*.*"
        myOpenFileDialogfotos.Multiselect = False
        myOpenFileDialogfotos.Title = sBeschreibung
        myOpenFileDialogfotos.FilterIndex = 1

        If myOpenFileDialogfotos.ShowDialog() = DialogResult.OK Then
            sFilename = myOpenFileDialogfotos.FileName
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Offers BMP, JPG, TIF and PNG, and sFilename doubles as the suggested name; it is replaced
    ''' only on OK with a non-empty name.
    ''' </summary>
    Function saveBitmapFile(ByVal sBeschreibung As String, ByRef sFilename As String) As Boolean
        ' Für Programm: AllgemeinUtilities
        extender.Enabled = False
        mySaveFileDialog.FileName = sFilename
        ChDrive(sDrive)
        ChDir(sPfad)
        mySaveFileDialog.InitialDirectory = sPfad
        mySaveFileDialog.Filter = "*.BMP|*.BMP|*.JPG|*.JPG| *.TIF|*.TIF|*.PNG|*.PNG"
        mySaveFileDialog.Title = sBeschreibung
        mySaveFileDialog.FilterIndex = 0
        mySaveFileDialog.AddExtension = True
        mySaveFileDialog.ValidateNames = True

        If mySaveFileDialog.ShowDialog() = DialogResult.OK Then
            If mySaveFileDialog.FileName <> "" Then
                sFilename = mySaveFileDialog.FileName
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Works like getFile but uses the shared save dialog; an empty returned name also counts as
    ''' cancel.
    ''' </summary>
    Function saveFile(ByVal sBeschreibung As String, ByVal sEndung As String, ByRef sFilename As String) As Boolean
        ' Für Programm: AllgemeinUtilities
        extender.Enabled = False
        mySaveFileDialog.FileName = sFilename
        mySaveFileDialog.InitialDirectory = sPfad
        mySaveFileDialog.DefaultExt = sEndung
        mySaveFileDialog.Filter = sBeschreibung & " (*." & sEndung & " )|*." & sEndung & "|All files (*.*)|*.*"
        mySaveFileDialog.FilterIndex = 0
        mySaveFileDialog.RestoreDirectory = True

        If mySaveFileDialog.ShowDialog() = DialogResult.OK Then
            If mySaveFileDialog.FileName <> "" Then
                sFilename = mySaveFileDialog.FileName
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#End Region

#Region "PfadCfg"

    ''' <summary>
    ''' The config name is relative, so the file lives in the current directory. On first use it is
    ''' created holding the program folder; then its first line is read back trimmed, and an empty
    ''' file yields an empty string.
    ''' </summary>
    Function PFadCFGeinlesen(Optional ByVal sCFGName As String = "Pfad.cfg") As String
        If FileExists(sCFGName) = False Then
            Dim w As New IO.StreamWriter(sCFGName, False, System.Text.Encoding.UTF8)
            w.WriteLine(sPfad)
            w.Close()

        End If
        Dim r As New IO.StreamReader(sCFGName, System.Text.Encoding.UTF8)
        Dim s As String = Trim(r.ReadLine)
        r.Close()
        Return s

    End Function

    ''' <summary>
    ''' Overwrites the whole file with the single path line that PFadCFGeinlesen reads.
    ''' </summary>
    Sub PFadCFGSchreiben(ByVal _sPfad As String, Optional ByVal sCFGName As String = "Pfad.cfg")

        Dim w As New IO.StreamWriter(sCFGName, False, System.Text.Encoding.UTF8)
        w.WriteLine(_sPfad)
        w.Close()

    End Sub



#End Region

#Region "Kasten"

    ''' <summary>
    ''' Shows the shared question form after filling it through init; only OK counts as yes.
    ''' </summary>
    Function Frage(ByVal sTitel As String, ByVal sErklärung As String, ByVal sFrage As String) As Boolean

        frmFrage.init(sTitel, sErklärung, sFrage)
        If frmFrage.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region


#Region "zufallswinkel"
    ''' <summary>
    ''' With the 60-degree flag set, WX(7) - 4 runs from -3 to 3, so the angle is one of -180, -120,
    ''' -60, 0, 60, 120 or 180; otherwise it is any whole angle from 1 to 180.
    ''' </summary>
    Function randomWinkel() As Integer
        Dim nEcken As Integer
        If bRandom60Winkel Then
            nEcken = WX(7) - 4
            Return nEcken * 60
        End If
        Return WX(180)
    End Function


    ''' <summary>
    ''' Same rule as randomWinkel, controlled by the text flag.
    ''' </summary>
    Function randomTextWinkel() As Integer
        Dim nEcken As Integer
        If bRandomText60Winkel Then
            nEcken = WX(7) - 4
            Return nEcken * 60
        End If
        Return WX(180)
    End Function

    ''' <summary>
    ''' Same rule as randomWinkel, controlled by the background flag.
    ''' </summary>
    Function randomBackgroundWinkel() As Integer
        Dim nEcken As Integer
        If bRandomBackground60Winkel Then
            nEcken = WX(7) - 4
            Return nEcken * 60
        End If
        Return WX(180)
    End Function

#End Region



#Region "NachbarPunkt"
    ''' <summary>
    ''' Neighbour steps on a grid of columns (spa) and rows (zeil). N and S change only the row.
    ''' Each diagonal step moves one column and changes the row depending on whether the starting
    ''' column is odd or even.
    ''' </summary>
    Sub CompN(ByRef spa As Integer, ByRef zeil As Integer)
        zeil -= 1
    End Sub
    ''' <summary>
    ''' From an even column north-east goes up a row, from an odd one it stays: (2, 5) becomes (3,
    ''' 4) and (3, 5) becomes (4, 5). Parity is tested before spa changes.
    ''' </summary>
    Sub CompNO(ByRef spa As Integer, ByRef zeil As Integer)
        If 0 = spa Mod 2 Then
            zeil -= 1
        End If
        spa += 1
    End Sub
    ''' <summary>
    ''' Mirror of CompNO: from an odd column the row goes down, so (3, 5) becomes (4, 6), while (2,
    ''' 5) becomes (3, 5).
    ''' </summary>
    Sub CompSO(ByRef spa As Integer, ByRef zeil As Integer)
        If 0 <> spa Mod 2 Then
            zeil += 1
        End If
        spa += 1

    End Sub
    Sub CompS(ByRef spa As Integer, ByRef zeil As Integer)
        zeil += 1
    End Sub
    ''' <summary>
    ''' Same row rule as CompSO, moving one column left: (3, 5) becomes (2, 6).
    ''' </summary>
    Sub CompSW(ByRef spa As Integer, ByRef zeil As Integer)
        If 0 <> spa Mod 2 Then
            zeil += 1
        End If
        spa -= 1
    End Sub
    ''' <summary>
    ''' Same row rule as CompNO, moving one column left: (2, 5) becomes (1, 4).
    ''' </summary>
    Sub CompNW(ByRef spa As Integer, ByRef zeil As Integer)
        If 0 = spa Mod 2 Then
            zeil -= 1
        End If
        spa -= 1

    End Sub

#End Region

#Region "StreamWrite und Read"

    ''' <summary>
    ''' A missing file gives 0 and a file of three lines gives 3; an empty file gives 1, because the
    ''' first read is counted before the loop.
    ''' </summary>
    Function LinesInFile(ByVal s As String) As Integer
        If FileExists(s) = False Then
            Return 0

        End If

        Dim r As New System.IO.StreamReader(s)
        Dim n As Integer = 1

        Dim s1 As String = r.ReadLine
        While r.EndOfStream = False
            s1 = r.ReadLine
            n += 1
        End While
        r.Close()
        Return n
    End Function


#End Region

End Module
