Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Security.Cryptography



''' <summary>
''' Brackets let the keyword Global serve as the module name. Its fields are state shared by drawing
''' and hit-testing code. Projekt must hold a loaded project before SaveProjekt or any sherlock
''' function except sherlock_Point runs, because each of these reads Projekt without a Nothing
''' check.
''' </summary>
Module [Global]

    Public bOnPrint As Boolean = False

    Public nMaxDemoSpalten As Integer = 20
    Public nMaxDemoZeilen As Integer = 20
    Public bVoll As Boolean
    ''' <summary>
    ''' Single current project. SaveProjekt writes it. LoadProjekt first sets it to Nothing, then to
    ''' the loaded object or back to Nothing. The hit-test functions below find hexes and layers
    ''' through it.
    ''' </summary>
    Public Projekt As clsProjekt
    Public nUpdateMinimap As Integer

    Public ShiftPoint As PointF


    Public Const DPX As Single = 100.0! 'Displaysizex in mm
    Public Const DPY As Single = 100.0! 'Displaysizey in mm

    Public vEineMap As vMap
    Public vEineMiniMap As vMiniMap


    Public bRandomWinkel As Boolean = False
    Public bRandom60Winkel As Boolean = False

    Public bRandomTextWinkel As Boolean = False
    Public bRandomText60Winkel As Boolean = False

    Public bRandomBackgroundWinkel As Boolean = False
    Public bRandomBackground60Winkel As Boolean = False

    Public bRandomStreetFactor As Boolean = False
    Public bRandomHexsideFactor As Boolean = False


    Public extender As New FileDialogExtender(DialogViewTypes.Thumbnails, True)

    Public StandartFont As New Font("Arial", 8, System.Drawing.FontStyle.Bold)

    Public OpenImage As Image

    ''' <summary>
    ''' A List keeps insertion order and does not refuse the same hex added twice.
    ''' </summary>
    Public tSelectedHex As New List(Of clsHex)()


    Public MovePathPen As New Pen(Color.White, 7)

    Public DruckSeitenPen As New Pen(Color.Black)

    Public bShowPrintRanges As Boolean = False

    Public MaximumMapsize As Single = 16000.0!


    Public MAXZoom As Single

    Public fRandomWalkHexSize As Single
    Public fRandomWalkStreet As Single
    Public fRandomWalkHexSide As Single
    Public fShiftHexSideFactor As Single

    Public tEditWithTerrainList As New vListe

    Public Hintergrund As Bitmap
    Public HintergrundRectF As RectangleF
    Public clearTerrainColor As Color

    Public DrawCount As Integer

    Public MeerBrush As HatchBrush
    Public AreaBrush As HatchBrush
    Public RandBitmap As Bitmap

    Public bShiftHexside As Boolean = False

    Public bSecondaryroad As Boolean = False
    ''' <summary>
    ''' Chooses which text layer sherlock_TextOverlay searches: the top-text layer when True, the
    ''' ordinary one otherwise.
    ''' </summary>
    Public bTopText As Boolean = False

    Public UnReichweitePath As New GraphicsPath


    ''' <summary>
    ''' Marked Serializable, which BinaryFormatter requires of every type in a saved object graph.
    ''' It holds six PointF positions of one hex plus its size figures.
    ''' </summary>
    <Serializable()> _
    Public Structure Hexecken
        Public obenlinks As PointF
        Public obenrechts As PointF
        Public mittelinks As PointF
        Public mitterechts As PointF
        Public untenlinks As PointF
        Public untenRechts As PointF

        ''' <summary>
        ''' sherlock_hex uses hmaxx as column width and hmaxy as row height when it estimates the
        ''' grid cell of a point. A zero value makes that estimate meaningless, because a Single Mod
        ''' by zero yields NaN.
        ''' </summary>
        Public hmaxx As Single
        Public hmaxy As Single

        Public HexBreite As Single
        Public HexHöhe As Single

        Public ZweiDrittel As Single
    End Structure


    Public HexGridPath As New GraphicsPath

    Public MainformIcon As Icon

    ''' <summary>
    ''' The one shared set of hex figures that the grid lookup in sherlock_hex reads.
    ''' </summary>
    Public dieHexecken As Hexecken

    ''' <summary>
    ''' sherlock_PictureOverlay switches on ProgrammModus and, in picture mode, on
    ''' ProgrammOverlayModus, which starts as OverlayModus.
    ''' </summary>
    Public ProgrammModus As ProgModus = ProgModus.ProgrammStart
    Public ProgrammOverlayModus As ProgOverlayModus = ProgOverlayModus.OverlayModus
    Public ProgrammStreetModus As ProgStreetModus = ProgStreetModus.Primary
    Public rij As Rijndael = Rijndael.Create
    Public DrawPen As New Pen(Color.Black, 0.01!)
    Public nTerrainRange As Integer
    Public bProgrammStart As Boolean = True
    Public cBackColor As Color
    Public cForeColor As Color
    Public blackPen As New Pen(Color.Black)
    Public ArialFont As New Font("Arial", 8)
    Public LayoutBrush As New HatchBrush(HatchStyle.DashedHorizontal, Color.Black, Color.White)
    Public HighLightSelectedColor As Color = Color.LightCoral
    ''' <summary>
    ''' Alpha 100 of 255 makes this grey fill partly transparent, so whatever lies beneath stays
    ''' visible.
    ''' </summary>
    Public HighLightDisabledGrayBrush As New SolidBrush(Color.FromArgb(100, 100, 100, 100))
    Public HighLightSelectedRedBrush As New SolidBrush(Color.LightCoral)
    Public HighLightRedPen As New Pen(Color.LightCoral, 1.7!)
    ''' <summary>
    ''' Takes DarkRed's own red, green and blue values with alpha 80, giving a faint form of that
    ''' colour.
    ''' </summary>
    Public HighLightDarkRedPen As New Pen(Color.FromArgb(80, Color.DarkRed.R, Color.DarkRed.G, Color.DarkRed.B), 1.7!)

    ''' <summary>
    ''' VB array bounds are inclusive, so both arrays hold eight entries, indexed 0 to 7.
    ''' </summary>
    Public EditPolyHex(7) As clsHex
    Public nEditPolyHex(7) As Integer
    Public rGeländeEditierRing As clsRing

    Public nullNode As clsRingNode

    Public ArrowPen As New Pen(Color.FromArgb(150, 250, 0, 0), 7)
    Public ArrowPenThin As New Pen(Color.Blue, 3)
    Public blackGestricheltDünnPen As New Pen(Color.Black, 0.2!)
    Public LayoutHighLightPen As New Pen(HighLightSelectedColor, 0.01!)
    Public LayoutBlackPen As New Pen(Color.Black, 0.01!)
    Public LayoutBluePen As New Pen(Color.Blue, 0.01!)
    Public blackGestricheltPen As New Pen(Color.Black, 1)

    Public redPen As New Pen(Color.Red, 2)
    Public greenPen As New Pen(Color.GreenYellow, 2)

    Public colorPen As New Pen(Color.Red, 1)
    Public colorPen2 As New Pen(Color.Red, 1)
    Public colorMapPen As New Pen(Color.Red, 1)
    Public colorBreitPen As New Pen(Color.Red, 3)
    ''' <summary>
    ''' Alpha 100 with width 15 gives a broad translucent band.
    ''' </summary>
    Public colorPenActivHexSide As New Pen(Color.FromArgb(100, 200, 0, 0), 15)
    Public colorPenActivBauten As New Pen(Color.FromArgb(100, 200, 0, 0), 3)

    Public UnitPen As New Pen(Color.Gray, 3.5!)
    Public UnitPen2 As New Pen(Color.Gray, 1.0!)
    Public areaPen1 As New Pen(Color.Red, 3)
    Public areaPen2 As New Pen(Color.Red, 3)
    Public symbolDotPen1 As New Pen(Color.Black, 1)
    Public symbolDotPen2 As New Pen(Color.Black, 1)
    Public symbolDotPen3 As New Pen(Color.Black, 1)

    Public WetterAreaPen1 As New Pen(Color.Red, 3)
    Public WetterAreaPath As New GraphicsPath


    ''' <summary>
    ''' Converts degrees to radians as 2π/360, so 90 times Fac is π/2.
    ''' </summary>
    Private Const Fac As Double = 2 * Math.PI / 360
    ''' <summary>
    ''' Rotates Punkt about Zentrum by Winkel whole degrees. It takes the offset from the centre,
    ''' turns it into a distance and an angle, adds Winkel·Fac, and converts back. Example: Punkt
    ''' (10,0), Zentrum (0,0) and Winkel 90 give distance 10 and angle 0, so the result is about
    ''' (0,10). With the Y axis pointing down, as in default GDI+ drawing, a positive angle turns
    ''' clockwise on screen.
    ''' </summary>
    Function drehePunktUm(ByVal Punkt As PointF, ByVal Zentrum As PointF, ByVal Winkel As Integer) As PointF

        Dim Polarwinkel, Abstand As Double
        Dim neuerPunkt As New PointF

        neuerPunkt = System.Drawing.PointF.Empty

        ' Falls der Drehwinkel Null ist, oder der Zielpunkt gleich dem 
        ' Zentrum müssen die Punkte nicht gedreht werden
        If Punkt.Equals(Zentrum) OrElse Winkel = 0 Then

            neuerPunkt = Punkt

        Else

            ' Eine Fallunterscheidung die Richtung vom Kreiszentrum zum 
            ' Zielpunkt bestimmt
            neuerPunkt.X = Punkt.X - Zentrum.X
            neuerPunkt.Y = Punkt.Y - Zentrum.Y

            ' Abstand und Polarwinkel des gefundenen Punktes zum Zentrum
            Abstand = Math.Sqrt(neuerPunkt.X * neuerPunkt.X + neuerPunkt.Y * neuerPunkt.Y)
            ' Atan2 returns a value in −π..π. Adding 2π when Y is negative moves the angle into
            ' 0..2π. Cos and Sin give the same results either way, so only the range changes. IIf
            ' evaluates both branches before it chooses one.
            Polarwinkel = CDbl(IIf(neuerPunkt.Y >= 0, Math.Atan2(neuerPunkt.Y, neuerPunkt.X), 2 * Math.PI + Math.Atan2(neuerPunkt.Y, neuerPunkt.X)))

            ' Neue Koordinaten für rotiertes Element berechnen
            neuerPunkt.X = CSng(Abstand * Math.Cos(Polarwinkel + Winkel * Fac) + Zentrum.X)
            ' Results are rounded to Single, so rotating the same point many times can drift
            ' slightly.
            neuerPunkt.Y = CSng(Abstand * Math.Sin(Polarwinkel + Winkel * Fac) + Zentrum.Y)
        End If

        Return neuerPunkt
    End Function


    ''' <summary>
    ''' Moves Punkt along the ray from Zentrum through Punkt until it lies neuerAbstand from
    ''' Zentrum. Example: Punkt (3,4), Zentrum (0,0) and neuerAbstand 10 give an angle of atan2(4,3)
    ''' ≈ 0.927 and a result of (6,8). A negative neuerAbstand puts the point on the opposite side
    ''' of Zentrum.
    ''' </summary>
    Private Function verschobenerPunkt(ByVal Punkt As PointF, ByVal Zentrum As PointF, ByVal neuerAbstand As Double) As PointF

        Dim Polarwinkel As Double
        Dim neuerPunkt As New PointF

        neuerPunkt = System.Drawing.PointF.Empty

        ' Falls der Zielpunkt gleich dem Zentrum ist, kann keine
        ' Richtung bestimmt werden
        If Punkt.Equals(Zentrum) Then
            ' With no direction to follow, the user is told, and Punkt comes back unchanged once
            ' the blocking message box is dismissed.
            MsgBox("Es kann keine Richtung Zentrum -> P bestimmt werden, " & vbCrLf & _
                    "weil die Punkte aufeinander fallen!")
            neuerPunkt = Punkt

        ElseIf neuerAbstand = 0 Then

            ' A distance of zero needs no direction, so Zentrum itself is the answer.
            neuerPunkt = Zentrum

        Else

            ' Eine Fallunterscheidung die Richtung vom Kreiszentrum zum 
            ' Zielpunkt bestimmt
            neuerPunkt.X = Punkt.X - Zentrum.X
            neuerPunkt.Y = Punkt.Y - Zentrum.Y

            ' Polarwinkel des gefundenen Punktes zum Zentrum
            Polarwinkel = CSng(IIf(neuerPunkt.Y >= 0, Math.Atan2(neuerPunkt.Y, neuerPunkt.X), 2 * Math.PI + Math.Atan2(neuerPunkt.Y, neuerPunkt.X)))

            ' Neue Koordinaten für verschobenes Element berechnen
            neuerPunkt.X = CSng(neuerAbstand * Math.Cos(Polarwinkel) + Zentrum.X)
            neuerPunkt.Y = CSng(neuerAbstand * Math.Sin(Polarwinkel) + Zentrum.Y)
        End If

        Return neuerPunkt
    End Function

    ''' <summary>
    ''' Returns the point one third of the way from p1 to p2: p1 (0,0) and p2 (3,6) give (1,2). For
    ''' the same pair, ZweiDrittelPunkt gives (2,4) and MittelPunkt gives (1.5,3).
    ''' </summary>
    Public Function EinDrittelPunkt(ByVal p1 As PointF, ByVal p2 As PointF) As PointF
        Return New PointF(p1.X + (p2.X - p1.X) / 3.0!, p1.Y + (p2.Y - p1.Y) / 3.0!)
    End Function

    Public Function ZweiDrittelPunkt(ByVal p1 As PointF, ByVal p2 As PointF) As PointF
        Return New PointF(p1.X + (p2.X - p1.X) / 3.0! * 2, p1.Y + (p2.Y - p1.Y) / 3.0! * 2)
    End Function


    Public Function MittelPunkt(ByVal p1 As PointF, ByVal p2 As PointF) As PointF
        Return New PointF((p1.X + p2.X) / 2.0!, (p1.Y + p2.Y) / 2.0!)
    End Function


    ''' <summary>
    ''' Writes the whole Projekt object graph to Projekt.sFilename with BinaryFormatter while a
    ''' progress form is shown. FileMode.Create replaces any existing file at that path. Projekt and
    ''' its sFilename must be set before the call.
    ''' </summary>
    Public Sub SaveProjekt()
        Dim formatter As BinaryFormatter
        Dim stream As FileStream
        Dim frmLoad As New FRMLoading
        frmLoad.init("Saving " & FileNameOhnePfade(Projekt.sFilename), 4)
        frmLoad.Show()
        frmLoad.Pro("Save", 1)
        frmLoad.Pro("Save", 1)
        formatter = New BinaryFormatter
        stream = New FileStream(Projekt.sFilename, FileMode.Create, FileAccess.Write)
        frmLoad.Pro("Save", 1)
        Try
            ' The Finally closes the file and the progress form even if Serialize throws. The
            ' exception still propagates, so bDidSave is reached only after a complete write.
            formatter.Serialize(stream, Projekt)
        Finally
            stream.Close()
            frmLoad.Beenden()
        End Try
        Projekt.bDidSave()
    End Sub

    ''' <summary>
    ''' Replaces Projekt with the project stored in sFilename. Returns True on success. Returns
    ''' False, leaving Projekt Nothing, when the loaded project lacks m_HexFeld. A deserialization
    ''' error is rethrown, also leaving Projekt Nothing, so callers must not use Projekt unless True
    ''' came back.
    ''' </summary>
    Public Function LoadProjekt(ByVal sFilename As String) As Boolean

        Projekt = Nothing
        Dim formatter As BinaryFormatter
        Dim stream As FileStream
        Dim frmLoad As New FRMLoading
        frmLoad.init("Load " & FileNameOhnePfade(sFilename), 6)
        frmLoad.Show()
        frmLoad.Pro("Load", 1)
        ' Collect, wait for finalizers, then collect again: objects whose finalizers ran after the
        ' first pass are freed only by the second. With Projekt already Nothing, the old project's
        ' memory can be reclaimed before the new graph is built.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
        frmLoad.Pro("Load", 1)

        stream = New FileStream(sFilename, FileMode.Open)
        formatter = New BinaryFormatter
        ' Every type named in the file passes through clsKartenBinder before an object of it is
        ' created.
        formatter.Binder = New clsKartenBinder

        Try
            ' CType throws InvalidCastException if the file's root object is not a clsProjekt, and
            ' that error also lands in the Catch.
            Projekt = CType(formatter.Deserialize(stream), clsProjekt)
        Catch
            ' Closes the file and the progress form, then Throw rethrows the same exception with
            ' its original stack.
            stream.Close()
            frmLoad.Beenden()
            Throw
        End Try

        ' A project without its hex field is rejected. The message differs only by bVoll and
        ' mentions the trial version when bVoll is False.
        If Projekt.m_HexFeld Is Nothing Then
            frmLoad.Beenden()
            stream.Close()

            If Not bVoll Then
                MsgBox("Can not load " & FileNameOhnePfade(sFilename) & " in the Trial version of Hexdraw 1.0", MsgBoxStyle.Information, "Trial Version")
            Else
                MsgBox("Can not load " & FileNameOhnePfade(sFilename), MsgBoxStyle.Information, "Trial Version")

            End If

            Projekt = Nothing
            GC.Collect()
            Return False
        End If

        ' Overwrites whatever name was serialized with the path actually loaded, so a later
        ' SaveProjekt writes back to this file.
        Projekt.sFilename = sFilename

        stream.Close()

        frmLoad.Pro("Load", 1)
        ' These make_ calls run on the new Projekt only after the file has been fully read and
        ' closed, in this fixed order.
        Projekt.make_TerrainPath()
        frmLoad.Pro("Load", 1)
        Projekt.make_HexsidePath()
        frmLoad.Pro("Load", 1)

        Projekt.make_StreetPath()
        Projekt.make_Street2Path()

        frmLoad.Beenden()
        Return True
    End Function


    ''' <summary>
    ''' A map file names the types that BinaryFormatter builds from it. Only the program's own
    ''' classes and the drawing types and lists they hold are built; any other type stops the load
    ''' with a SerializationException before an object of it is made.
    ''' </summary>
    Private Class clsKartenBinder
        Inherits Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Builds the type from its assembly-qualified name. The False argument makes GetType
        ''' return Nothing instead of throwing for an unknown name, so unknown and disallowed types
        ''' take the same exception path.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim t As Type = Type.GetType(typeName & ", " & assemblyName, False)
            If t Is Nothing OrElse Not bKartenTyp(t) Then Throw New Runtime.Serialization.SerializationException("A map holds no " & typeName)
            Return t
        End Function

        ''' <summary>
        ''' Decides recursively. An array is judged by its element type, and a List(Of T) passes
        ''' only if T does. Anything else must be a primitive, String, or a type from the assembly
        ''' of clsProjekt or of Color. Example: List(Of PointF()) checks PointF(), then PointF,
        ''' which comes from Color's assembly, so it is accepted. Other generic types, such as
        ''' Dictionary, return False.
        ''' </summary>
        Private Shared Function bKartenTyp(ByVal t As Type) As Boolean
            If t.IsArray Then Return bKartenTyp(t.GetElementType)
            If t.Assembly Is GetType(clsProjekt).Assembly Or t.Assembly Is GetType(Color).Assembly Or t.IsPrimitive Or t Is GetType(String) Then Return True
            Return t.IsGenericType AndAlso t.GetGenericTypeDefinition Is GetType(List(Of )) AndAlso bKartenTyp(t.GetGenericArguments(0))
        End Function
    End Class

    Public Sub NewProjekt()

    End Sub

    ''' <summary>
    ''' Scales the screen position to map units by dividing by zoom, so X 100 at zoom 2 becomes 50.
    ''' Returns True only when lastHex's istPunktImNachbarhex yields a hex other than
    ''' Projekt.nullHex. A Nothing or nullHex lastHex gives False without any lookup, and lastHex is
    ''' never reassigned here.
    ''' </summary>
    Public Function sherlock_NachbarHex(ByRef lastHex As clsHex, ByVal X As Double, ByVal Y As Double, ByVal zoom As Single) As Boolean
        Dim tempHex As clsHex
        ' zoom must not be zero: 1/zoom would be Single infinity, and every scaled coordinate
        ' would become infinity or NaN.
        Dim n As Single = 1 / zoom
        Dim tx As Single = CSng(X * n)
        Dim ty As Single = CSng(Y * n)
        If (Not lastHex Is Nothing) And (lastHex IsNot Projekt.nullHex) Then
            tempHex = lastHex.istPunktImNachbarhex(tx, ty)
            If tempHex IsNot Projekt.nullHex Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Finds the hex under a screen point. It first asks lastHex's neighbourhood, which succeeds
    ''' when the point stays near the previous hit. Otherwise it estimates the grid cell from hmaxx
    ''' and hmaxy, takes that hex as a start, and lets istPunktImNachbarhex settle the answer.
    ''' Projekt.nullHex in the result means no hex.
    ''' </summary>
    Public Function sherlock_hex(ByRef lastHex As clsHex, ByVal X As Double, ByVal Y As Double, ByVal zoom As Single) As clsHex
        Dim tempHex As clsHex
        Dim HexBreite As Single
        Dim HexHöhe As Single
        Dim ABreite As Single
        Dim AHöhe As Single
        Dim tempx, tempY As Single
        Dim tx As Single
        Dim ty As Single
        Dim tzoom As Single
        tzoom = 1 / zoom
        tx = CSng(X * tzoom)
        ty = CSng(Y * tzoom)

        If (Not lastHex Is Nothing) And (lastHex IsNot Projekt.nullHex) Then
            tempHex = lastHex.istPunktImNachbarhex(tx, ty)
            If tempHex IsNot Projekt.nullHex Then
                Return tempHex
            End If
        End If

        HexBreite = dieHexecken.hmaxx
        HexHöhe = dieHexecken.hmaxy

        ' Subtracting the remainder rounds down to a multiple of the cell size, and dividing then
        ' gives the index. Example: hmaxx 30 and tx 95 give remainder 5, then 90, then column 3.
        ' hmaxy 26 and ty 60 give remainder 8, then 52, then row 2. CInt below therefore receives
        ' a whole number.
        ABreite = tx Mod HexBreite
        AHöhe = ty Mod HexHöhe
        tempx = tx - ABreite
        tempY = ty - AHöhe
        tempx /= HexBreite
        tempY /= HexHöhe

        ' An estimate off the board returns nullHex at once. An estimate on the board still goes
        ' through istPunktImNachbarhex, whose answer is returned as is, nullHex included.
        If Projekt.onBoard(tempx, tempY) Then
            tempHex = Projekt(CInt(tempx), CInt(tempY))
            tempHex = tempHex.istPunktImNachbarhex(tx, ty)
            Return tempHex
        End If
        Return Projekt.nullHex


    End Function

    ''' <summary>
    ''' Hit-tests picture overlays for the current mode. In picture mode it searches the layer
    ''' chosen by ProgrammOverlayModus in up to three passes: items of the active picture, then
    ''' items not tied to the selected hex, then items tied to it. A later pass runs only if the
    ''' earlier ones found nothing. Background mode does a single pass over the background overlays.
    ''' Any other mode returns Nothing.
    ''' </summary>
    Public Function sherlock_PictureOverlay(ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As clsPictureOverlay
        Dim rp As clsPictureOverlay
        Dim tempRP As clsPictureOverlay

        tempRP = Nothing

        ' X and Y are ByVal, so scaling them to map units changes only the local copies.
        X *= 1 / zoom
        Y *= 1 / zoom

        Select Case ProgrammModus
            Case ProgModus.AnlegeModusPicture

                Select Case ProgrammOverlayModus

                    Case ProgOverlayModus.UnderlayModus
                        'suchen zuerst im aktiven Picturlayer
                        For Each rp In Projekt.LayerPictureUnderlays.tDrawItems
                            If (rp.vPicture Is Projekt.tUnderlays.ActivItem) _
                            AndAlso rp.istPunktImRechteck(X, Y) Then
                                ' No Exit For follows, so a later match in tDrawItems overwrites
                                ' this one and the last hit wins.
                                tempRP = rp
                            End If
                        Next
                        'wenn man nichts gefunden hat dann wird das nächste gesucht
                        If (tempRP Is Nothing) Then
                            For Each rp In Projekt.LayerPictureUnderlays.tDrawItems
                                'alle Pictureoverlays suche ausgenommen die, die an den
                                'SelectedHex hängen
                                If (Not rp.bFromSelectedHex AndAlso _
                                        rp.istPunktImRechteck(X, Y)) _
                                        Then
                                    tempRP = rp
                                End If
                            Next
                        End If
                        'wenn auch hier nichts gefunden wurde dann wird an den 
                        'selectedHex hängende gesucht
                        If tempRP Is Nothing Then
                            For Each rp In Projekt.LayerPictureUnderlays.tDrawItems
                                'nun suchen an den selectedhex hängenden OverlayPictures
                                If (rp.bFromSelectedHex _
                                    AndAlso rp.istPunktImRechteck(X, Y)) _
                                Then
                                    tempRP = rp
                                End If
                            Next
                        End If
                        Return tempRP


                    ' Runs the same three passes as the underlay case, over the overlay layer and
                    ' tOverlays' active item.
                    Case ProgOverlayModus.OverlayModus
                        'suchen zuerst im aktiven Picturlayer
                        For Each rp In Projekt.LayerPictureOverlays.tDrawItems
                            If (rp.vPicture Is Projekt.tOverlays.ActivItem) AndAlso rp.istPunktImRechteck(X, Y) Then
                                tempRP = rp
                            End If
                        Next
                        'wenn man nichts gefunden hat dann wird das nächste gesucht
                        If (tempRP Is Nothing) Then
                            For Each rp In Projekt.LayerPictureOverlays.tDrawItems
                                'alle Pictureoverlays suche ausgenommen die, die an den
                                'SelectedHex hängen
                                If (Not rp.bFromSelectedHex AndAlso _
                                        rp.istPunktImRechteck(X, Y)) _
                                        Then
                                    tempRP = rp
                                End If
                            Next
                        End If
                        'wenn auch hier nichts gefunden wurde dann wird an den 
                        'selectedHex hängende gesucht
                        If tempRP Is Nothing Then
                            For Each rp In Projekt.LayerPictureOverlays.tDrawItems
                                'nun suchen an den selectedhex hängenden OverlayPictures
                                If (rp.bFromSelectedHex _
                                    AndAlso rp.istPunktImRechteck(X, Y)) _
                                Then
                                    tempRP = rp
                                End If
                            Next
                        End If
                        Return tempRP
                    ' Runs the same three passes again, over the top layer and tTopLayers' active
                    ' item.
                    Case ProgOverlayModus.TopLayerModus
                        'suchen zuerst im aktiven Picturlayer
                        For Each rp In Projekt.LayerPictureTopLayers.tDrawItems
                            If (rp.vPicture Is Projekt.tTopLayers.ActivItem) _
                            AndAlso rp.istPunktImRechteck(X, Y) Then
                                tempRP = rp
                            End If
                        Next
                        'wenn man nichts gefunden hat dann wird das nächste gesucht
                        If (tempRP Is Nothing) Then
                            For Each rp In Projekt.LayerPictureTopLayers.tDrawItems
                                'alle Pictureoverlays suche ausgenommen die, die an den
                                'SelectedHex hängen
                                If (Not rp.bFromSelectedHex AndAlso _
                                        rp.istPunktImRechteck(X, Y)) _
                                        Then
                                    tempRP = rp
                                End If
                            Next
                        End If
                        'wenn auch hier nichts gefunden wurde dann wird an den 
                        'selectedHex hängende gesucht
                        If tempRP Is Nothing Then
                            For Each rp In Projekt.LayerPictureTopLayers.tDrawItems
                                'nun suchen an den selectedhex hängenden OverlayPictures
                                If (rp.bFromSelectedHex _
                                    AndAlso rp.istPunktImRechteck(X, Y)) _
                                Then
                                    tempRP = rp
                                End If
                            Next
                        End If
                        Return tempRP
                End Select


            ' Background mode ignores both the active item and the selected-hex flag, and the last
            ' hit wins.
            Case ProgModus.AnlegeModusBackground
                For Each rp In Projekt.LayerBackgroundPictureOverlays.tDrawItems
                    If rp.istPunktImRechteck(X, Y) Then
                        tempRP = rp
                    End If
                Next
                Return tempRP
        End Select
        ' Reached for program modes not handled above, and for an overlay mode value that matches
        ' no Case.
        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike the picture search, this returns the first text overlay whose rectangle holds the
    ''' point, or Nothing when none does.
    ''' </summary>
    Public Function sherlock_TextOverlay(ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As clsTextOverlay

        Dim rp As clsTextOverlay

        X *= 1 / zoom
        Y *= 1 / zoom

        If bTopText = True Then
            For Each rp In Projekt.LayertTopTextOverlays.tDrawItems
                If rp.istPunktImRechteck(X, Y) Then
                    Return rp
                End If
            Next
        Else
            For Each rp In Projekt.LayertTextOverlays.tDrawItems
                If rp.istPunktImRechteck(X, Y) Then
                    Return rp
                End If
            Next
        End If

        Return Nothing
    End Function
    ''' <summary>
    ''' Names the side of hex nearest the point. istPunktimDreieck picks one of six triangles, and
    ''' the matching side is reported only when a hex other than Projekt.nullHex lies across it, so
    ''' every returned side has a real neighbour. hex must not be Nothing, because only nullHex is
    ''' screened out before the triangle test.
    ''' </summary>
    Public Function sherlock_HexSide(ByRef hex As clsHex, ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As HEX_Side
        Dim Richtung As eHEX_Dreieck
        If hex Is Projekt.nullHex Then
            Return HEX_Side.keineSeite
        End If
        X *= 1 / zoom
        Y *= 1 / zoom
        Richtung = hex.istPunktimDreieck(X, Y)
        Select Case Richtung
            Case eHEX_Dreieck.keinDreieck
                Return HEX_Side.keineSeite
            Case eHEX_Dreieck.Oben
                If hex.m_Np Is Projekt.nullHex Then
                    Return HEX_Side.keineSeite
                Else
                    Return HEX_Side.Side_N
                End If
            Case eHEX_Dreieck.ObenRechts
                If hex.m_NOp Is Projekt.nullHex Then
                    Return HEX_Side.keineSeite
                Else
                    Return HEX_Side.Side_NO
                End If
            Case eHEX_Dreieck.UntenRechts
                If hex.m_SOp Is Projekt.nullHex Then
                    Return HEX_Side.keineSeite
                Else
                    Return HEX_Side.Side_SO
                End If
            Case eHEX_Dreieck.Unten
                If hex.m_Sp Is Projekt.nullHex Then
                    Return HEX_Side.keineSeite
                Else
                    Return HEX_Side.Side_S
                End If
            Case eHEX_Dreieck.UntenLinks
                If hex.m_SWp Is Projekt.nullHex Then
                    Return HEX_Side.keineSeite
                Else
                    Return HEX_Side.Side_SW
                End If
            Case eHEX_Dreieck.ObenLinks
                If hex.m_NWp Is Projekt.nullHex Then
                    Return HEX_Side.keineSeite
                Else
                    Return HEX_Side.Side_NW
                End If
        End Select
        Return HEX_Side.keineSeite

    End Function
    ''' <summary>
    ''' Returns 0 when line is missing; otherwise returns whatever line.selectPoint reports for the
    ''' point scaled to map units. Projekt is never read here.
    ''' </summary>
    Public Function sherlock_Point(ByRef line As clsLine, ByVal X As Single, ByVal Y As Single, ByVal zoom As Single) As Integer
        If line Is Nothing Then
            Return 0
        End If
        Return line.selectPoint(New PointF(X * (1 / zoom), Y * (1 / zoom)))
    End Function

    ''' <summary>
    ''' Sets caps, joins, dash styles and string alignments on the shared pens and formats. Anything
    ''' drawn before this runs uses their defaults.
    ''' </summary>
    Private Sub _BleistiftPunktAnspitz()
        cBackColor = Color.White
        cForeColor = Color.Black
        formatCounter.Alignment = StringAlignment.Near
        formatCounter.LineAlignment = StringAlignment.Near

        MovePathPen.StartCap = LineCap.RoundAnchor
        MovePathPen.EndCap = LineCap.RoundAnchor

        UnitPen.EndCap = LineCap.Triangle
        UnitPen.StartCap = LineCap.Triangle

        HighLightRedPen.LineJoin = LineJoin.Bevel

        ' Each format is replaced by the typographic format, then given Near, Center or Far
        ' alignment below.
        formatLinks = StringFormat.GenericTypographic
        formatMitte = StringFormat.GenericTypographic
        formatRechts = StringFormat.GenericTypographic

        formatLinks.Alignment = StringAlignment.Near
        formatMitte.Alignment = StringAlignment.Center
        formatRechts.Alignment = StringAlignment.Far

        areaPen2.DashStyle = DashStyle.Dash
        areaPen1.DashStyle = DashStyle.Dash

        WetterAreaPen1.DashStyle = DashStyle.Dot


        ' Custom patterns alternate dash and gap lengths in multiples of the pen width. Pen 1,
        ' with gaps of 3, draws the sparsest dots, and pen 3, with gaps of 1, draws the densest.
        symbolDotPen1.DashStyle = DashStyle.Custom
        Dim dp As Single() = {1.0!, 3.0!, 1.0!, 3.0!, 1.0!}
        symbolDotPen1.DashPattern = dp
        symbolDotPen2.DashStyle = DashStyle.Custom
        Dim dp2 As Single() = {1.0!, 2.0!, 1.0!, 2.0!, 1.0!}
        symbolDotPen2.DashPattern = dp2
        symbolDotPen3.DashStyle = DashStyle.Custom
        Dim dp3 As Single() = {1.0!, 1.0!, 1.0!, 1.0!, 1.0!}
        symbolDotPen3.DashPattern = dp3

        ' Puts an arrow head only at the end of a line and leaves the start plain.
        ArrowPen.EndCap = LineCap.ArrowAnchor
        ArrowPen.StartCap = LineCap.NoAnchor

        blackGestricheltPen.DashStyle = DashStyle.Dash
        colorBreitPen.StartCap = LineCap.Round
        colorBreitPen.EndCap = LineCap.Round

        colorMapPen.StartCap = LineCap.Round
        colorMapPen.EndCap = LineCap.Round

    End Sub

    ''' <summary>
    ''' Declared after the methods but still initialised with the other module fields, before the
    ''' module is first used.
    ''' </summary>
    Public colorBrush As New SolidBrush(Color.Black)
    Public colorBrush2 As New SolidBrush(Color.Black)
    Public colorBrush3 As New SolidBrush(Color.Black)
    Public blackBrush As New SolidBrush(Color.Black)
    Public whiteBrush As New SolidBrush(Color.White)
    Public useMeBrush As New SolidBrush(Color.White)

    Public formatLinks As New StringFormat
    Public formatMitte As New StringFormat
    Public formatRechts As New StringFormat
    Public formatCounter As New StringFormat

End Module
