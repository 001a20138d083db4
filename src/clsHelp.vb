' Keeps the program's hint texts and per-hint counters: LoadHints reads Hint.txt into aHintList,
' numbering hints from 1 in file order, sets bhelpOk and then restores the counters from
' settings.bin through LoadSettings. MakeHelp writes the text for the current program mode, or for
' a named control, into HelpTXT. showHint opens a dialog for a hint whose nNotAgain is still 0 and
' saves the counters afterwards. The lookups, showHint, LoadSettings and SaveSettings all return
' early while bhelpOk is False, so LoadHints has to run first.
Option Strict On
Option Explicit On

Module Help

    ''' <summary>
    ''' When False, MakeHelp returns at once and leaves HelpTXT as it is.
    ''' </summary>
    Public bOnHelp As Boolean = True
    ''' <summary>
    ''' Must be assigned before MakeHelp runs with bOnHelp True, because MakeHelp writes to it
    ''' without checking for Nothing.
    ''' </summary>
    Public HelpTXT As TextBox

    Public aHintList As New List(Of clsHint)
    ''' <summary>
    ''' Starts False; LoadHints sets it True after a well-formed Hint.txt and back to False when the
    ''' file is rejected.
    ''' </summary>
    Public bhelpOk As Boolean = False

    ''' <summary>
    ''' With no owner, the hint follows ProgrammModus, and ProgrammOverlayModus as well for
    ''' pictures; otherwise the owner string picks it, so "Zoom" shows hint 19. Hint numbers follow
    ''' the order of entries in Hint.txt, so reordering that file changes which text appears.
    ''' </summary>
    Public Sub MakeHelp(Optional ByVal sOwner As String = "")
        Dim sHinweisText As String
        If bOnHelp = False Then Exit Sub

        If sOwner = "" Then
            Select Case ProgrammModus
                Case ProgModus.ProgrammStart
                    sHinweisText = ""
                Case ProgModus.AnlegeModusTerrain
                    sHinweisText = GetHintText(2)
                Case ProgModus.AnlegeModusHexside
                    sHinweisText = GetHintText(3)
                Case ProgModus.AnlegeModusStreet
                    sHinweisText = GetHintText(4)
                Case ProgModus.AnlegeModusPicture
                    Select Case ProgrammOverlayModus
                        Case ProgOverlayModus.UnderlayModus
                            sHinweisText = GetHintText(5)
                        Case ProgOverlayModus.OverlayModus
                            sHinweisText = GetHintText(6)
                        Case ProgOverlayModus.TopLayerModus
                            sHinweisText = GetHintText(7)
                    End Select
                Case ProgModus.AnlegeModusText
                    sHinweisText = GetHintText(8)
                Case ProgModus.AnlegeModusBackground
                    sHinweisText = GetHintText(9)
            End Select
        Else
            Select Case sOwner
                Case "Minimap"
                    sHinweisText = GetHintText(10)
                Case "EditHexgrid"
                    sHinweisText = GetHintText(11)
                Case "Size Map"
                    sHinweisText = GetHintText(12)
                Case "Shift Map"
                    sHinweisText = GetHintText(13)
                Case "View Hexnumbers"
                    sHinweisText = GetHintText(14)
                Case "View Hexgrid"
                    sHinweisText = GetHintText(15)
                Case "View Centerdots"
                    sHinweisText = GetHintText(16)
                Case "Printranges"
                    sHinweisText = GetHintText(17)
                Case "Show Help"
                    sHinweisText = GetHintText(18)
                Case "Zoom"
                    sHinweisText = GetHintText(19)
                Case "Transparency"
                    sHinweisText = GetHintText(20)
            End Select
        End If
        HelpTXT.Text = sHinweisText
    End Sub
    ''' <summary>
    ''' Shows the hint in a modal FRMRemember only when hints are loaded, the number exists and
    ''' nNotAgain is 0, then writes every hint's counters to settings.bin.
    ''' </summary>
    Public Sub showHint(ByVal hintNumber As Integer)

        If bhelpOk = False Then Exit Sub
        Dim hint As clsHint = getHint(hintNumber)
        If hint Is Nothing Then Exit Sub
        If hint.nNotAgain <> 0 Then Exit Sub
        Dim frm As New FRMRemember
        frm.init(hint)
        frm.ShowDialog()
        frm.Dispose()
        SaveSettings()

    End Sub
    Function GetHintText(ByVal nHintNumber As Integer) As String

        ' Returns Nothing while hints are not loaded but an empty string for an unknown number;
        ' the first hint with a matching number wins.
        If bhelpOk = False Then Return Nothing
        For Each hint As clsHint In aHintList
            If hint.nHintNumber = nHintNumber Then Return hint.sHint
        Next
        Return ""

    End Function
    Function getHint(ByVal nHintNumber As Integer) As clsHint

        If bhelpOk = False Then Return Nothing
        For Each hint As clsHint In aHintList
            If hint.nHintNumber = nHintNumber Then Return hint
        Next
        Return Nothing

    End Function
    ''' <summary>
    ''' Restores counters by position: the n-th entry of settings.bin goes to the n-th hint in
    ''' aHintList, whatever hint number that entry stored.
    ''' </summary>
    Public Sub LoadSettings()
        Dim sFileName As String
        Dim sSet() As String
        Dim myStreamReader As System.IO.StreamReader
        Dim s As String
        Dim nzaehl As Integer
        Dim hint As clsHint

        If bhelpOk = False Then Exit Sub
        sFileName = "settings.bin"
        ChangeToProgrammDrivePfad()
        If FileExists(sFileName) = True Then
            myStreamReader = New System.IO.StreamReader(sFileName, System.Text.Encoding.UTF8)
            s = Trim(myStreamReader.ReadToEnd())
            myStreamReader.Close()
            ' Every entry ends with ';', so "1,0,0;2,3,1;" splits into three parts with UBound 2;
            ' the test nzaehl < UBound loads parts 0 and 1 and skips the empty tail. Hints beyond
            ' the stored entries keep their current counters.
            sSet = Split(s, ";")
            For Each hint In aHintList
                If nzaehl < UBound(sSet) Then
                    hint.loadText(sSet(nzaehl))
                End If
                nzaehl = nzaehl + 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Overwrites settings.bin with the saveText of each hint joined in list order, the layout
    ''' LoadSettings reads back by position.
    ''' </summary>
    Public Sub SaveSettings()

        Dim sFileName As String
        Dim myStreamWriter As System.IO.StreamWriter
        Dim hint As clsHint
        Dim s As String
        ChangeToProgrammDrivePfad()
        If bhelpOk = False Then Exit Sub
        sFileName = "settings.bin"
        myStreamWriter = New System.IO.StreamWriter(sFileName, False, System.Text.Encoding.UTF8)
        For Each hint In aHintList
            s = s & hint.saveText()
        Next
        If s <> "" Then
            myStreamWriter.Write(s)
        End If
        myStreamWriter.Close()

    End Sub
    Public Sub LoadHints()
        Dim sFileName As String
        Dim myStreamReader As System.IO.StreamReader
        Dim hint As clsHint
        Dim enthalten As String()
        Dim anzahl As Integer
        Dim zaehl As Integer
        Dim nHintNumber As Integer
        ChangeToProgrammDrivePfad()
        sFileName = "Hint.txt"
        If FileExists(sFileName) = True Then
            myStreamReader = New System.IO.StreamReader(sFileName, System.Text.Encoding.UTF8)
            Dim s As String = Trim(myStreamReader.ReadToEnd())
            myStreamReader.Close()
            If Trim(s) = "" Then Exit Sub
            ' Text before the first '#' is ignored and names and texts alternate after it, so
            ' "x#Tip#Some text" gives UBound 2 and one hint named Tip. A count of '#' that the
            ' message reports as odd, or no '#' at all, rejects the file and turns hints off.
            enthalten = Split(s, "#")
            anzahl = UBound(enthalten)
            If ungerade(anzahl) Or anzahl = 0 Then
                MsgBox("odd number of '#' in hint.txt" & vbCrLf _
                       & " Hint.txt not loaded", MsgBoxStyle.Critical, "Error")
                bhelpOk = False
                Exit Sub
            End If
            For zaehl = 1 To anzahl - 1 Step 2
                nHintNumber = nHintNumber + 1
                hint = New clsHint(enthalten(zaehl), enthalten(zaehl + 1), nHintNumber)
                aHintList.Add(hint)
            Next
            ' bhelpOk must be True before LoadSettings is called, because LoadSettings otherwise
            ' returns at once.
            bhelpOk = True
            LoadSettings()
        End If

    End Sub

End Module

Public Class clsHint

    Public sName As String
    Public sHint As String
    Public nTimesShown As Integer
    Public nNotAgain As Integer
    Public nHintNumber As Integer

    Sub New(ByVal sn As String, ByVal s As String, ByVal n As Integer)
        sName = sn
        sHint = Trim(s)
        nHintNumber = n

    End Sub
    ''' <summary>
    ''' Produces "number,timesShown,notAgain;"; the trailing ';' is what LoadSettings splits on.
    ''' </summary>
    Function saveText() As String
        Return tStr(nHintNumber) & "," & tStr(nTimesShown) & "," & tStr(nNotAgain) & ";"
    End Function
    ''' <summary>
    ''' Reads fields 1 and 2 only, so "2,3,1" sets nTimesShown to 3 and nNotAgain to 1; Val turns
    ''' non-numeric text into 0.
    ''' </summary>
    Sub loadText(ByVal s As String)

        Dim ss As String()
        ss = Split(s, ",")
        nTimesShown = CInt(Val(ss(1)))
        nNotAgain = CInt(Val(ss(2)))
    End Sub
    Sub DebugHint()
    End Sub
End Class
