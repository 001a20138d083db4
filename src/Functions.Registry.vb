' Startup and settings helpers, plus running numbers per object type. getProgrammNameDrivePath
' fills the shared name, version, folder and drive fields, then calls readRegKey. readRegKey
' creates or refreshes the program's key under HKEY_CURRENT_USER\Software and loads the Help value
' into bOnHelp. writeRegKey later stores Author and that flag back, but only once the key exists.
' After startup the current directory is the program folder, and the relative file names used
' elsewhere in the module rely on that. clsIDVergeber hands out numbers per short type name
' through the shared IDVergeber instance.
Partial Module Functions

    ''' <summary>
    ''' Symmetric bounds: MINInt is -99999999, the negation of MAXInt.
    ''' </summary>
    Public Const MAXInt As Integer = 99999999
    Public Const MINInt As Integer = -MAXInt
    Public sUsersID As String = "Start"
    Public Uhr As New clsStopUhr

    ''' <summary>
    ''' Module-level wrapper so callers can write DoEvents() and have Application.DoEvents process
    ''' pending window messages.
    ''' </summary>
    Sub DoEvents()
        Application.DoEvents()
    End Sub
    Function writeRegKey() As Boolean
        Dim pathKey As Microsoft.Win32.RegistryKey
        Dim key1 As Microsoft.Win32.RegistryKey
        ' This read-only handle serves only to test whether the key exists; the writable handle is
        ' opened separately below.
        key1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\Bellatia Drarilin Software Manufaktur\\HexDraw", False)
        ' If the key is missing, nothing is written and False is returned, so readRegKey, which
        ' creates the key, has to run first.
        If key1 IsNot Nothing Then
            Dim SoftwareKey As Microsoft.Win32.RegistryKey
            SoftwareKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
            pathKey = SoftwareKey.OpenSubKey("Bellatia Drarilin Software Manufaktur\\HexDraw", True)
            pathKey.SetValue("Author", sAuthor)

            ' Stores the in-memory flag as the text on or off, the same form readRegKey compares
            ' against.
            If bOnHelp Then
                pathKey.SetValue("Help", "on") 'oder button in Form, diese könnte beim Start und Beenden abfragen, 
            Else                              'kennt aber nur ein Programm 
                pathKey.SetValue("Help", "off")
            End If

            pathKey.Flush()
            pathKey.Close()
            SoftwareKey.Close()
            key1.Close()

            Return True
        Else
            Return False
        End If

    End Function

    Function readRegKey() As String
        Dim pathKey As Microsoft.Win32.RegistryKey
        Dim key1 As Microsoft.Win32.RegistryKey
        key1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\Bellatia Drarilin Software Manufaktur\\HexDraw", False)
        ' First run: the key is created and seeded with the program folder, key version, author
        ' and Help set to on.
        If key1 Is Nothing Then
            Dim SoftwareKey As Microsoft.Win32.RegistryKey
            SoftwareKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
            ' CreateSubKey also creates the parent key below Software when it does not exist yet.
            pathKey = SoftwareKey.CreateSubKey("Bellatia Drarilin Software Manufaktur\\HexDraw")
            pathKey.SetValue("Path", sPfad)
            pathKey.SetValue("Version", "1.1") 'Version vom Reg-Key
            pathKey.SetValue("Author", sAuthor)
            pathKey.SetValue("Help", "on")
            pathKey.Flush()
            pathKey.Close()
            SoftwareKey.Close()

        Else
            ' Key present: path, version and author are refreshed on every start, while Help is
            ' only read, so the last stored choice survives restarts.
            Dim SoftwareKey As Microsoft.Win32.RegistryKey
            SoftwareKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
            pathKey = SoftwareKey.OpenSubKey("Bellatia Drarilin Software Manufaktur\\HexDraw", True)
            pathKey.SetValue("Path", sPfad)
            pathKey.SetValue("Version", "1.1")
            pathKey.SetValue("Author", sAuthor)

            ' Any stored value other than exactly on, including off, clears bOnHelp.
            If pathKey.GetValue("Help").ToString = "on" Then
                bOnHelp = True
            Else
                bOnHelp = False
            End If

            pathKey.Flush()
            pathKey.Close()
            SoftwareKey.Close()
            key1.Close()

        End If
        ' The returned constant matches the Version value written in both branches above.
        Return "1.1"

    End Function

    Public sAppName As String
    Public dProgrammErstellung As Date
    Public sProgrammVersion As String
    Public sProgrammName As String
    Public sProgrammMDBname As String
    Public sDEBUG As String


    Public sDrive As String
    ''' <summary>
    ''' Folder of the running assembly without a trailing separator, used as the base for dialogs,
    ''' the path config and the registry entry.
    ''' </summary>
    Public sPfad As String
    Sub getProgrammNameDrivePath()
        sProgrammName = My.Application.Info.Title
        sProgrammVersion = CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor)

        Dim sAssemblyDatei = System.Reflection.Assembly.GetExecutingAssembly().Location
        ' sPfad must be set before readRegKey below, which writes it to the registry.
        sPfad = System.IO.Path.GetDirectoryName(sAssemblyDatei)
        ' Without the separator: "C:" on Windows; "" under Mono, where ChDrive("") does nothing
        ' and ChDrive("/") throws.
        sDrive = System.IO.Path.GetPathRoot(sAssemblyDatei).TrimEnd(System.IO.Path.DirectorySeparatorChar)

        sAppName = System.Reflection.Assembly.GetExecutingAssembly.FullName


        readRegKey()

        ' Making the program folder current lets relative names such as Fehler.txt or Pfad.cfg
        ' resolve there; Randomize then seeds Rnd from the system timer for the random helpers.
        ChangeToProgrammDrivePfad()
        Randomize()
    End Sub
    ''' <summary>
    ''' Called again by Fehler and several dialog helpers, so a current directory changed by
    ''' something else, such as a file dialog, does not redirect relative file names.
    ''' </summary>
    Public Sub ChangeToProgrammDrivePfad()
        ChDrive(sDrive)
        ChDir(sPfad)
    End Sub

#Region "ID und co"
    ''' <summary>
    ''' Counts instances per short type name (Type.Name, without namespace), so two classes with the
    ''' same name in different namespaces share one counter.
    ''' </summary>
    Public Class clsIDVergeber

        Private Class IDitem
            Public IDUserCounter As Integer
            Public IDKlassenname As String
            Function text() As String
                Return " Klasse: " & IDKlassenname & " Instanzen: " & IDUserCounter

            End Function
        End Class

        ''' <summary>
        ''' Maps type name to its IDitem; makeID is the only place that adds entries.
        ''' </summary>
        Private IDListe As New Hashtable

        Sub debugList()
            Dim e As IDictionaryEnumerator
            e = IDListe.GetEnumerator
            Dim item As IDitem
            Dim d As DictionaryEntry
            While e.MoveNext
                d = e.Current
                item = d.Value
            End While

        End Sub
        Public Function getInfo(ByRef o As Object) As String
            ' Return Information über die Klasse, z.zt. noch freie ID Nummer
            Dim item As IDitem
            Dim sTypeOf As String = getTypeOf(o)
            If IDListe.ContainsKey(sTypeOf) = False Then
                Return "Klasse ist nicht enthalten"
            End If
            item = IDListe(sTypeOf)
            Return item.text

        End Function

        ''' <summary>
        ''' The first object of a type gets 1 and each later one the previous counter plus one, so
        ''' three objects of one type yield 1, 2 and 3.
        ''' </summary>
        Public Function makeID(ByRef o As Object) As Integer
            ' TypeOf des object ermitteln 
            ' ist der Name schon in der Liste ?
            Dim item As IDitem
            Dim sTypeOf As String
            sTypeOf = getTypeOf(o)
            If IDListe.ContainsKey(sTypeOf) = False Then
                item = New IDitem
                item.IDKlassenname = sTypeOf
                IDListe.Add(sTypeOf, item)
                item.IDUserCounter = 1

            Else
                item = IDListe.Item(sTypeOf)
                item.IDUserCounter += 1
            End If

            Return item.IDUserCounter
        End Function

        ''' <summary>
        ''' An unknown type raises an exception that is caught and reported through Fehler; the
        ''' function then returns the Integer default 0.
        ''' </summary>
        Public Function getIDCounter(ByRef o As Object) As Integer
            Try
                Dim item As IDitem
                Dim sTypeOf As String = getTypeOf(o)

                If IDListe.ContainsKey(sTypeOf) = False Then
                    Throw New Exception("setIDCounter " & sTypeOf & " kenne ich nicht")

                End If

                item = IDListe.Item(sTypeOf)
                Return item.IDUserCounter
            Catch ex As Exception
                Call Fehler(ex)
            End Try
        End Function
        Public Sub setIDCounter(ByRef o As Object, ByVal nextIDCounter As Integer)
            Try
                Dim item As IDitem
                Dim sTypeOf As String = getTypeOf(o)
                If IDListe.ContainsKey(sTypeOf) = False Then
                    Throw New Exception("setIDCounter " & sTypeOf & " kenne ich nicht")
                End If

                item = IDListe.Item(sTypeOf)
                item.IDUserCounter = nextIDCounter
            Catch ex As Exception
                Call Fehler(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Unlike the Object overload, an unknown name returns 0 without reporting anything.
        ''' </summary>
        Public Function getIDCounter(ByRef s As String) As Integer
            Try
                If IDListe.ContainsKey(s) = False Then
                    Return 0
                End If

                Dim item As IDitem
                item = IDListe.Item(s)
                Return item.IDUserCounter

            Catch ex As Exception
                Call Fehler(ex)
            End Try

        End Function
        Public Sub setIDCounter(ByRef s As String, ByVal nextIDCounter As Integer)
            Try
                If IDListe.ContainsKey(s) = False Then
                    Throw New Exception("setIDCounter " & s & " kenne ich nicht")
                End If

                Dim item As IDitem
                item = IDListe.Item(s)
                item.IDUserCounter = nextIDCounter
            Catch ex As Exception
                Call Fehler(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Takes the number after the first character of sollID, e.g. 42 from X42, and raises the
        ''' type's counter to it if higher, so later makeID calls cannot hand out that number again.
        ''' </summary>
        Public Sub setID(ByRef hatID As String, ByVal sollID As String, ByRef o As Object)
            Try
                Dim nIDCounter As Integer
                Dim item As IDitem
                Dim sTypeOf As String = getTypeOf(o)

                ' If makeID has not registered the type yet, item is Nothing and the comparison
                ' below throws; Fehler reports it and hatID keeps its old value.
                item = IDListe.Item(sTypeOf)

                ' Val stops at the first non-numeric character and yields 0 when there is none, so
                ' X4b gives 4 and X gives 0, which never raises the counter.
                nIDCounter = CInt(Val(Mid(sollID, 2))) 'hole letzte Zahl 
                If nIDCounter > item.IDUserCounter Then
                    item.IDUserCounter = nIDCounter
                End If
                hatID = sollID
            Catch ex As Exception
                Call Fehler(ex)
            End Try
        End Sub

        Private Function getTypeOf(ByRef o As Object) As String
            getTypeOf = o.GetType.Name
        End Function
        Public Sub Reset()
            Dim e As IDictionaryEnumerator
            e = IDListe.GetEnumerator
            Dim item As IDitem
            Dim d As DictionaryEntry

            While e.MoveNext


                d = e.Current

                item = d.Value

            End While


        End Sub


    End Class


    ''' <summary>
    ''' Shared instance behind the module-level makeID below.
    ''' </summary>
    Public IDVergeber As New clsIDVergeber

    Public Function makeID(ByRef o As Object) As Integer
        Return IDVergeber.makeID(o)
    End Function

#End Region

#Region "Umrechnung"
    Public Class clsUmrechnung
        Private szResolution As New SizeF
        Private pScale As PointF

        ''' <summary>
        ''' Scales both values in place by the per-axis factors held in pScale.
        ''' </summary>
        Public Sub MillimeterToPixel(ByRef x As Single, ByRef y As Single)
            x = x * pScale.X
            y = y * pScale.Y
        End Sub
    End Class

    Public Umrechnung As New clsUmrechnung
#End Region

End Module
