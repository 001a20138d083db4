' Diagnostic logging and file helpers. Fehler, ZuLangeTextZeile, DebugFile and TextZeile each
' append an entry to a log file named relative to the current directory; the first entry of a run
' truncates the file and writes a header. Fehler(ex) also shows the message to the user. All four
' check the flag bBeimFehlerschreiben, so a log call made while another is writing, for example
' from a helper that itself reports through Fehler, is dropped instead of recursing. The file
' helpers below wrap FileInfo and DirectoryInfo, and several report their own exceptions through
' Fehler.
Partial Module Functions


    ''' <summary>
    ''' Sets sDEBUG from the DEBUG compile constant, so each log header states which build wrote it.
    ''' </summary>
    Public Function bDEBUG() As Boolean
        sDEBUG = "RELEASE"
#If DEBUG Then
        sDEBUG = "DEBUG"
#End If
    End Function

#Region "ErrorMeldungen"
    ''' <summary>
    ''' Entry counters per run: the first entry of a kind opens its file in overwrite mode, and
    ''' later ones append. Both Fehler overloads share nFehler.
    ''' </summary>
    Private nFehler As Integer = 0
    Private nTextZeile As Integer = 0
    Private nZuLangeZeile As Integer = 0
    Private nDebugFileLine As Integer = 0
    ''' <summary>
    ''' Guard shared by all writers below; it stays set until each writer's Finally block runs.
    ''' </summary>
    Private bBeimFehlerschreiben As Boolean = False


    Private Class clsOutPutFile
        Public sName As String 'Für jedes Textfile eine eigene Instanz keine Namensgleichheit 
        Public nTextZeile As Integer
    End Class
    ''' <summary>
    ''' One counter per output file name, so each file used by TextZeile is truncated on its own
    ''' first line.
    ''' </summary>
    Private aOutPutFileListe As New List(Of clsOutPutFile)

    Public Sub Fehler(ByRef ex As Exception, Optional ByVal sZusatz As String = "")
        ' Runs before the guard check, so Fehler.txt is placed in the program folder even after a
        ' dialog has moved the current directory.
        ChangeToProgrammDrivePfad()
        If bBeimFehlerschreiben = True Then
            Exit Sub
        End If
        bBeimFehlerschreiben = True
        Try
            nFehler += 1

            Dim w As IO.StreamWriter
            Dim s As String
            ' The entry holds the running number, the message, the extra text, the source, the
            ' exception's stack trace and the current call stack.
            s = "Nr.:" & nFehler & vbNewLine & ex.Message & vbNewLine & sZusatz & vbNewLine & ex.Source & vbNewLine & ex.StackTrace & vbNewLine & System.Environment.StackTrace & vbNewLine & vbNewLine

            bDEBUG()
            If nFehler = 1 Then
                w = New IO.StreamWriter("Fehler.txt", False, System.Text.Encoding.UTF8)
                Dim sHead As String
                sHead = "File: Fehler.txt " & Now() & vbNewLine & "Programm : " & sProgrammName & vbNewLine & "Version : " & sProgrammVersion & " " & sDEBUG & vbNewLine & vbNewLine
                w.Write(sHead)
            Else
                w = New IO.StreamWriter("Fehler.txt", True, System.Text.Encoding.UTF8)
            End If
            w.Write(s)
            w.Close()
            ' The message box opens while the guard is still set, so any log call made before the
            ' user closes it is dropped.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "HexDraw")
        Finally
            bBeimFehlerschreiben = False
        End Try

    End Sub

    Private frmFrage As New FRMFrageDialog


    ''' <summary>
    ''' Collects overlong text lines in ZuLangeZeilen.txt with its own counter, so this file is
    ''' truncated independently of Fehler.txt.
    ''' </summary>
    Public Sub ZuLangeTextZeile(ByVal sZusatz As String)     'kann vorkommen 
        Dim s As String
        If bBeimFehlerschreiben = True Then
            Exit Sub
        End If
        bBeimFehlerschreiben = True
        Try
            nZuLangeZeile += 1
            s = sZusatz
            s += vbNewLine

            Dim w As IO.StreamWriter
            bDEBUG()

            If nZuLangeZeile = 1 Then
                w = New IO.StreamWriter("ZuLangeZeilen.txt", False, System.Text.Encoding.UTF8)
                Dim sHead As String
                sHead = "File: ZuLangeZeilen.txt " & Now() & vbNewLine & " " & sDEBUG & vbNewLine
                w.Write(sHead)
            Else
                w = New IO.StreamWriter("ZuLangeZeilen.txt", True, System.Text.Encoding.UTF8)
            End If
            w.Write(s)
            w.Close()
        Finally
            bBeimFehlerschreiben = False
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other writers it names no encoding, so StreamWriter's default UTF-8 without a
    ''' byte-order mark applies; it also does not switch to the program folder first.
    ''' </summary>
    Public Sub DebugFile(ByVal s As String) ' muss vor Dim/Meldung gehen, sonst Recursionsfehler 
        Dim w As IO.StreamWriter
        If bBeimFehlerschreiben = True Then
            Exit Sub
        End If
        bBeimFehlerschreiben = True
        Try

            nDebugFileLine += 1
            s += vbNewLine
            bDEBUG()

            If nDebugFileLine = 1 Then
                w = New IO.StreamWriter("DebugFile.txt", False)
                Dim sHead As String
                sHead = "File: DebugFile.txt " & Now() & vbNewLine & " " & sDEBUG & vbNewLine
                w.Write(sHead)
            Else
                w = New IO.StreamWriter("DebugFile.txt", True)
            End If
            w.Write(s)
            w.Close()
        Finally
            bBeimFehlerschreiben = False
        End Try
    End Sub

    ''' <summary>
    ''' Shares nFehler with Fehler(ex), so whichever overload runs first in a run truncates
    ''' Fehler.txt and writes the header; this overload shows no message box.
    ''' </summary>
    Public Sub Fehler(ByVal sZusatz As String)     'kann vorkommen wenn bDEBUG nicht funktioniert, ohne Meldung Benutzer haut einfach ab
        Dim s As String
        Dim w As IO.StreamWriter

        ChangeToProgrammDrivePfad()
        If bBeimFehlerschreiben = True Then
            Exit Sub
        End If
        bBeimFehlerschreiben = True
        Try
            nFehler += 1
            s = "Nr.:" & nFehler & vbNewLine & sZusatz & vbNewLine & vbNewLine

            bDEBUG()
            If nFehler = 1 Then
                w = New IO.StreamWriter("Fehler.txt", False, System.Text.Encoding.UTF8)
                Dim sHead As String
                sHead = "File: Fehler.txt " & Now() & vbNewLine & " " & sDEBUG & vbNewLine
                w.Write(sHead)
            Else
                w = New IO.StreamWriter("Fehler.txt", True, System.Text.Encoding.UTF8)
            End If
            w.Write(s)
            w.Close()
        Finally
            bBeimFehlerschreiben = False
        End Try

    End Sub

    Public Sub TextZeile(ByVal sText As String, Optional ByVal sDateiname As String = "Output.txt")
        'kann vorkommen wenn bDEBUG nicht funktioniert, ohne Meldung Benutzer haut einfach ab
        If bBeimFehlerschreiben = True Then ' Verhindert eine Endlosschleife
            Exit Sub
        End If
        bBeimFehlerschreiben = True
        Try

            ' OutputFileListe durchgehen suche Instanz mit Namen sDateiname 
            ' vorhanden -> nehme Instanz 
            ' noch nicht vorhanden, Erzeuge neues Objekt und add in Liste

            Dim bGefunden As Boolean
            Dim o As clsOutPutFile
            ' After a search without a match, o holds the last list item, so the new entry below
            ' must replace it before use.
            For Each o In aOutPutFileListe
                If o.sName = sDateiname Then
                    bGefunden = True
                    Exit For
                End If
            Next
            If bGefunden = False Then
                o = New clsOutPutFile
                o.sName = sDateiname
                aOutPutFileListe.Add(o)

            End If

            o.nTextZeile += 1
            ' The module-level nTextZeile takes this file's own count, so only this file's first
            ' line truncates it.
            nTextZeile = o.nTextZeile

            Dim w As IO.StreamWriter

            bDEBUG()
            If nTextZeile = 1 Then
                w = New IO.StreamWriter(sDateiname, False, System.Text.Encoding.UTF8)
                w.Write("File: " & sDateiname & " " & Now() & vbNewLine & " " & sDEBUG & vbNewLine)
            Else
                w = New IO.StreamWriter(sDateiname, True, System.Text.Encoding.UTF8)
            End If
            w.WriteLine(sText)
            w.Close()
        Finally
            bBeimFehlerschreiben = False
        End Try

    End Sub
#End Region

#Region "FileTools"
    ''' <summary>
    ''' Liste receives the files matching the pattern, e.g. *.png; GetFiles throws for a missing
    ''' folder, and this Sub does not catch that.
    ''' </summary>
    Public Sub getFilesInDir(ByVal folderName As String, ByVal SuchString As String, ByRef Liste() As System.IO.FileInfo)
        Dim f As New System.IO.DirectoryInfo(folderName)   ' das auch anlegen ?
        Liste = f.GetFiles(SuchString)

    End Sub
    ''' <summary>
    ''' DirectoryInfo.Create also makes missing parent folders and does nothing when the folder
    ''' already exists.
    ''' </summary>
    Public Function CreateFolder(ByVal folderName As String) As System.IO.DirectoryInfo
        Dim info As New System.IO.DirectoryInfo(folderName)  ' das auch anlegen ?
        info.Create()
        Return info
    End Function
    ''' <summary>
    ''' A drive root such as g: is tested as a directory.
    ''' </summary>
    Public Function DriveExists(ByVal DriveName As String) As Boolean
        Dim info As New System.IO.DirectoryInfo(DriveName)  ' DriveInfo geht erst ab VB2005
        Return info.Exists
    End Function
    Sub testPfad()
        Dim s As String
        If DriveExists("g:") Then
            s &= 1
        Else
            s &= 2
        End If

    End Sub

    Public Function FolderExists(ByVal folderName As String) As Boolean
        Dim info As New System.IO.DirectoryInfo(folderName)
        Return info.Exists
    End Function
    ''' <summary>
    ''' Returns False without copying when the source is missing; an existing target is overwritten.
    ''' </summary>
    Public Function CopyFile(ByVal sNameSourceFile As String, ByVal sNameTargetPath As String) As Boolean
        Dim info As New System.IO.FileInfo(sNameSourceFile)
        If FileExists(sNameSourceFile) = False Then
            Return False
        End If

        info.CopyTo(sNameTargetPath, True)
        Return True
    End Function

    ''' <summary>
    ''' FileInfo.Delete does not throw for a missing file, so that case also returns True; other
    ''' failures go to Fehler and return False.
    ''' </summary>
    Function DeleteFile(ByVal fileName As String) As Boolean
        Try
            Dim info As New System.IO.FileInfo(fileName)
            info.Delete()

            Return True
        Catch ex As Exception
            Call Fehler(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An invalid name makes FileInfo throw; Fehler reports it and the function returns False.
    ''' </summary>
    Public Function FileExists(ByVal fileName As String) As Boolean
        Try
            Dim info As New System.IO.FileInfo(fileName)
            Return info.Exists
        Catch ex As Exception
            Call Fehler(ex)
        End Try
    End Function
    ''' <summary>
    ''' Length throws for a missing file; Fehler reports it, and the result is False.
    ''' </summary>
    Public Function FileNotNull(ByVal fileName As String) As Boolean
        Try
            Dim info As New System.IO.FileInfo(fileName)
            Return (info.Length > 0)
        Catch ex As Exception
            Call Fehler(ex)
        End Try
    End Function
    ''' <summary>
    ''' Directory part with a trailing backslash, so C:\a\b.txt gives C:\a\; a relative name is
    ''' first resolved against the current directory.
    ''' </summary>
    Public Function PfadOhneFileName(ByVal fileName As String) As String
        If fileName = "" Then
            Return ""
        End If

        Dim info As New System.IO.FileInfo(fileName)
        Return info.DirectoryName & "\"
    End Function
    Public Function FileNameOhnePfade(ByVal fileName As String) As String
        Dim info As New System.IO.FileInfo(fileName)
        Return info.Name

    End Function
    ''' <summary>
    ''' Cuts at the first dot anywhere in the text, so a.tar.gz gives a, and a path with a dotted
    ''' folder is cut inside that folder.
    ''' </summary>
    Public Function FileNameOhneEndung(ByVal fileName As String) As String
        Dim s As String()
        s = Split(fileName, ".", -1, CompareMethod.Text)
        Return s(0)
    End Function
    ''' <summary>
    ''' Text after the last dot, e.g. gz from a.tar.gz; without a dot the whole name comes back.
    ''' </summary>
    Public Function FileEndungOhneName(ByVal fileName As String) As String
        Dim s As String()
        s = Split(fileName, ".", -1, CompareMethod.Text)
        Return s(UBound(s))
    End Function
    ''' <summary>
    ''' Replaces each character from Path.InvalidPathChars and each forward slash with an
    ''' underscore; backslash and colon stay, so a full path keeps its structure.
    ''' </summary>
    Public Function getCorrectFilename(ByVal s As String) As String

        Dim i As Char


        For Each i In IO.Path.InvalidPathChars
            s = s.Replace(i, "_")
        Next
        s = s.Replace("/", "_")
        Return s
    End Function

#End Region

End Module
