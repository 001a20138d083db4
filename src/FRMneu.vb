''' <summary>
''' Dialog that collects a column count, a row count and a hex size in millimetres for a map, plus a
''' library file and ground colour unless its caption is "Size". Each change to one of the three
''' number boxes runs BerechneHexgröße. That converts the size to points, builds a test hex with
''' makeTestEcken, walks the grid in FeldGrößeInPunktBerechnen to get the map's extent, then updates
''' the labels and whether the confirm button is enabled. The caller reads the public fields after
''' the form closes, and bOK tells whether it was confirmed.
''' </summary>
Public Class FRMneu
 Sub New()
  ' Dieser Aufruf ist für den Designer erforderlich.
  InitializeComponent()
  ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
 End Sub

 Public nSpalten As Integer
 Public nZeilen As Integer
 ''' <summary>
 ''' Half of a hex side in points, the X given to makeTestEcken; 20 mm gives 16.37.
 ''' </summary>
 Public fHexSize As Single
 Public fHexSizeMM As Single
 ''' <summary>
 ''' Set only by the two buttons; True means the caller may use the values below.
 ''' </summary>
 Public bOK As Boolean = False
 ''' <summary>
 ''' Keeps BerechneHexgröße from running while the form is built and while Load sets the maxima,
 ''' which can raise ValueChanged; Load clears it and then calculates once.
 ''' </summary>
 Public bOnLoad As Boolean = True

 Public sLibraryFile As String
 Public bLoadLibrary As Boolean = False
 ''' <summary>
 ''' Scratch hex, read only for its corner coordinates when the map extent is measured.
 ''' </summary>
 Dim TestHexecken As Hexecken = New Hexecken

 ''' <summary>
 ''' Written by makeTestEcken as X, the hex height 2*X*sqrt(3) and half that height;
 ''' FeldGrößeInPunktBerechnen uses them as start offset and right margin.
 ''' </summary>
 Public testX_RandBreite As Single
 Public testfRandBreite As Single
 Public testfHalbeRandBreite As Single
 Public cGrundFarbe As Color

 Private Sub FRMneu_Load(ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles MyBase.Load
    ' Any caption other than "Size" means a new map, which needs a library and ground colour;
    ' size-only mode hides those controls and shrinks the form by 60 pixels.
    If Not Me.Text = "Size" Then
      ComboBiblio.Visible = True
      LBLLibrary.Visible = True
      PanelGroundColor.Visible = True
      VFarbCMDGround.Visible = True
      LBLSelectColor.Visible = True
      getLibrarys()
      cGrundFarbe = Color.White
      PanelGroundColor.BackColor = cGrundFarbe
    Else
      VFarbCMDGround.Visible = False
      PanelGroundColor.Visible = False
      LBLSelectColor.Visible = False
      ComboBiblio.Visible = False
      LBLLibrary.Visible = False
      Me.Height -= 60
    End If

    Me.NUDHexInMillimeter.Maximum = 100
    If bVoll Then
      NUD_Spalten.Maximum = 200
      NUD_Zeilen.Maximum = 200
    Else
      NUD_Spalten.Maximum = nMaxDemoSpalten
      NUD_Zeilen.Maximum = nMaxDemoZeilen
    End If

    bOnLoad = False
    BerechneHexgröße()
  End Sub

 Private Sub getLibrarys()
  ' Switches the working directory so the relative "Libraries" folder is found.
  ChDrive(sDrive) : ChDir(sPfad)
  ' "None" sits at index 0, which CMDNewMap_Click treats as no library.
  ComboBiblio.Items.Add("None")
  ComboBiblio.SelectedIndex = 0
  Dim files() As System.IO.FileInfo
  Dim f As Integer
  If FolderExists("Libraries") Then getFilesInDir("Libraries", "*Library.hm", files)
  ' files stays Nothing when the folder is absent; only file names, not paths, are listed.
  If Not files Is Nothing Then
   For f = 0 To UBound(files)
    ComboBiblio.Items.Add(files(f).Name)
   Next
  End If
 End Sub

 Private Sub CMDNewMap_Click(ByVal sender As System.Object,
         ByVal e As System.EventArgs) Handles CMDNewMap.Click
  bOK = True
  ' The library choice is recorded only in new-map mode; in size mode both library fields keep
  ' their values.
  If Not Me.Text = "Size" Then
   Dim str As String = ComboBiblio.Items(ComboBiblio.SelectedIndex).ToString
   If Not str = "None" Then
    bLoadLibrary = True
    sLibraryFile = ComboBiblio.Items(ComboBiblio.SelectedIndex).ToString
   Else
    bLoadLibrary = False
    sLibraryFile = ""
   End If
  End If

  ' Recalculates so the public fields match the final number box values before the caller reads
  ' them.
  BerechneHexgröße()
  Me.Close()
 End Sub

 Private Sub CMDCancel_Click(ByVal sender As System.Object,
         ByVal e As System.EventArgs) Handles CMDCancel.Click
  bOK = False
  Me.Close()
 End Sub

 Private Sub BerechneHexgröße()
  If bOnLoad Then Exit Sub

  Dim MaxFeldBreite As Single
  Dim MaxFeldHöhe As Single
  Dim checked As Boolean

  Dim sMB As String

  Dim Width_mm As Double
  Dim Height_mm As Double

  Dim hex_size_mm As Double

  hex_size_mm = NUDHexInMillimeter.Value
  Me.fHexSizeMM = hex_size_mm

  Dim hex_size_punkte As Double
  ' Converts millimetres to points of 25.4/72 mm, the unit of the map; 20 mm gives 56.69 points,
  ' shown as 0.79 inch.
  hex_size_punkte = hex_size_mm / 0.35277777777777775

  Dim hex_size_inch As Double
  hex_size_inch = hex_size_punkte / 72
  Dim hex_size As Double
  Dim hex_halbe_breite As Double
  hex_halbe_breite = hex_size_punkte / 2

  Dim hex_seite As Double
  ' Half the entered size over sqrt(3) is the X that makeTestEcken expects; its hex is 2*X*sqrt(3)
  ' high, so the height equals the entered size (20 mm: X = 16.37, height 56.69).
  hex_seite = hex_halbe_breite / CSng(System.Math.Sqrt(3))

  Me.fHexSize = hex_seite

  hex_size = hex_seite * 0.3528

  Dim hexbreite_px As Double
  hexbreite_px = 4 * hex_size

  LBLHexSizeInMM.Text = "Hexsize in Millimeter (" & Format(hex_size_inch, "n") & " inch)"

  ' Copied into the fields because FeldGrößeInPunktBerechnen reads them.
  nSpalten = NUD_Spalten.Value
  nZeilen = NUD_Zeilen.Value

  FeldGrößeInPunktBerechnen(MaxFeldBreite, MaxFeldHöhe)
  ' 0.35277... is 25.4/72, points to millimetres; Width_mm and Height_mm are the map's width
  ' and height, and the labels below divide both by 10 for cm and by 25.4 for inches.
  Width_mm = MaxFeldBreite * 0.35277777777777775
  Height_mm = MaxFeldHöhe * 0.35277777777777775

  ' Its result only colours the label; the MAXZoom check below decides whether the map can be
  ' confirmed.
  checked = checkSize(4, MaxFeldBreite, MaxFeldHöhe, sMB)
  LBLSize.Text = sMB
  If checked = True Then
    LBLSize.ForeColor = Color.Black
  Else
    LBLSize.ForeColor = Color.Red
  End If
  ' The map scaled by MAXZoom must fit MaximumMapsize on both sides, else the confirm button is
  ' disabled.
  If MaxFeldBreite * MAXZoom > MaximumMapsize Or MaxFeldHöhe * MAXZoom > MaximumMapsize Then
   LBLMaximumMapSize.ForeColor = Color.Red
   CMDNewMap.Enabled = False
  Else
   LBLMaximumMapSize.ForeColor = Color.Black
   CMDNewMap.Enabled = True
  End If

  LBLMaximumMapSize.Text = _
  "Maximum Mapsize cm  : " & Format(((MaximumMapsize / MAXZoom * 0.35277777777777775) / 10), "n") & " cm x " & Format(((MaximumMapsize / MAXZoom * 0.35277777777777775) / 10), "n") & " cm " & vbCrLf & _
      "Maximum Mapsize inch:  " & Format(((MaximumMapsize / MAXZoom * 0.35277777777777775) / 25.4), "n") & " inch x " & Format(((MaximumMapsize / MAXZoom * 0.35277777777777775) / 25.4), "n") & " inch "

  LBLMapSizeInMM.Text = "Mapsize: " & Format((Width_mm / 10), "n") & " cm x " & Format((Height_mm / 10), "n") & " cm"
  LBLMapSizeInINCH.Text = "Mapsize: " & Format((Width_mm / 25.4), "n") & " inch x " & Format((Height_mm / 25.4), "n") & " inch"

 End Sub

 ''' <summary>
 ''' Returns True with pixel size and 24-bit bitmap size in sMB when both scaled sides stay within
 ''' 16100. Example: 1000 x 800 points times 4 gives 4000 x 3200, and 4000*3200*3/1024^2 = 36.62 MB.
 ''' </summary>
 Private Function checkSize(ByVal multi As Single, _
         ByVal MaxFeldBreite As Single, _
         ByVal MaxFeldHöhe As Single, _
         ByRef sMB As String) As Boolean

  Dim MoegWidth, MoegHeight As Long
  Dim file_Size_MB As Single

      MoegWidth = CLng(MaxFeldBreite * multi)
      MoegHeight = CLng(MaxFeldHöhe * multi)

      If MoegWidth <= 16100 And MoegHeight <= 16100 Then
        file_Size_MB = (MoegWidth * MoegHeight * 3) / (1024 ^ 2)
        sMB = "4x Export: " & _
          MoegWidth.ToString & " x " & MoegHeight.ToString & "   ( " & _
          Format(file_Size_MB, "n") & " MB  *.bmp )"
        Return True
      Else
        sMB = "4x Export: not possible "
        Return False
      End If

 End Function

 ''' <summary>
 ''' Steps through every position of an nSpalten by nZeilen grid and keeps the largest right and
 ''' bottom values, in points.
 ''' </summary>
 Private Sub FeldGrößeInPunktBerechnen(ByRef xIn As Single, ByRef yIn As Single)
  xIn = 0
  yIn = 0
  makeTestEcken(fHexSize)
  Dim i, j, MoegWidth, MoegHeight As Integer
  ' Columns start X plus half the hex height in and move 3X right; rows move 2b down, where b =
  ' X*sqrt(3).
  Dim loopx As Single = testX_RandBreite + testfRandBreite / 2
  Dim spalten_schritt As Single = TestHexecken.obenrechts.X
  Dim y_plus As Single = TestHexecken.mitterechts.Y
  Dim loopy As Single = y_plus
  Dim y_versetzt As Single = TestHexecken.untenRechts.Y
  Dim zeilen_schritt As Single = TestHexecken.untenlinks.Y

  For i = 0 To nSpalten - 1
    For j = 0 To nZeilen - 1
      ' The right value is loopx plus 2X, half of the 4X corner span.
      If xIn < loopx + TestHexecken.mitterechts.X - TestHexecken.mitterechts.X / 2 Then
        xIn = loopx + TestHexecken.mitterechts.X - TestHexecken.mitterechts.X / 2
      End If
      ' The bottom value is loopy plus b, since untenRechts.Y minus mitterechts.Y is b.
      If yIn < loopy + TestHexecken.untenRechts.Y - TestHexecken.mitterechts.Y Then
        yIn = loopy + TestHexecken.untenRechts.Y - TestHexecken.mitterechts.Y
      End If
      loopy += zeilen_schritt
    Next

    ' Columns alternate their first row between b and 2b, so each odd column sits half a hex
    ' lower.
    If 0 <> i Mod 2 Then ' Ungerade
      loopy = y_plus
    Else ' Gerade
      loopy = y_versetzt
    End If
    loopx += spalten_schritt
  Next

  ' Swaps the starting X for half the hex height as right margin. For one column and row at X =
  ' 16.37, b = 28.35: width 2X+2b = 89.43, height 2b = 56.69; with two or more columns the height
  ' is b*(2*nZeilen+1).
  xIn += testfHalbeRandBreite - testX_RandBreite

  MoegWidth = xIn * MAXZoom
  MoegHeight = yIn * MAXZoom
 End Sub

 Private Sub NUD_Spalten_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles NUD_Spalten.ValueChanged
  BerechneHexgröße()
 End Sub

 Private Sub NUD_Zeilen_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles NUD_Zeilen.ValueChanged
  BerechneHexgröße()
 End Sub

 Private Sub NUDHexInMillimeter_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles NUDHexInMillimeter.ValueChanged
  BerechneHexgröße()
 End Sub

 ''' <summary>
 ''' Fills TestHexecken with corners of a flat-topped hex 4X wide and 2b high whose top and bottom
 ''' edges span X to 3X; for X = 16.37 the middle corners lie at 0 and 65.48, Y 28.35.
 ''' </summary>
 Private Sub makeTestEcken(ByVal X As Single)
  Randomize()
  Dim l As Single = 2 * X
  Dim b As Single = X * CSng(Math.Sqrt(3))

  TestHexecken.obenlinks.X = l - X
  TestHexecken.obenlinks.Y = 0

  TestHexecken.obenrechts.X = l + X
  TestHexecken.obenrechts.Y = 0


  TestHexecken.mittelinks.X = 0
  TestHexecken.mittelinks.Y = b

  TestHexecken.mitterechts.X = l * 2
  TestHexecken.mitterechts.Y = b


  TestHexecken.untenlinks.X = l - X
  TestHexecken.untenlinks.Y = b * 2

  TestHexecken.untenRechts.X = l + X
  TestHexecken.untenRechts.Y = b * 2


  TestHexecken.hmaxx = TestHexecken.obenrechts.X
  TestHexecken.hmaxy = b * 2

  ' HexBreite is 3X, the column step, not the 4X corner span.
  TestHexecken.HexBreite = l + X
  TestHexecken.HexHöhe = b * 2
  testX_RandBreite = X
  testfRandBreite = TestHexecken.hmaxy
  testfHalbeRandBreite = testfRandBreite / 2
  TestHexecken.ZweiDrittel = TestHexecken.mittelinks.Y / 4 * 3

 End Sub

 Private Sub VFarbCMDGround_CMDFarbeClick() Handles VFarbCMDGround.CMDFarbeClick
  Me.cGrundFarbe = VFarbCMDGround.Farbe
  Me.PanelGroundColor.BackColor = Me.cGrundFarbe
 End Sub

 Private Sub PanelGroundColor_Click(ByVal sender As System.Object,
         ByVal e As System.EventArgs) Handles PanelGroundColor.Click
  Dim c As Color
  ' Opens a colour dialog seeded with the current colour; only a confirmed choice is taken and
  ' pushed back to VFarbCMDGround so both controls agree.
  If getColorFromDialog(Me.cGrundFarbe, c) Then
   Me.cGrundFarbe = c
   VFarbCMDGround.Farbe = Me.cGrundFarbe
   Me.PanelGroundColor.BackColor = Me.cGrundFarbe
  End If
 End Sub
End Class
