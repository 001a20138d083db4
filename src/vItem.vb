''' <summary>
''' Eine allgemeine Item Klasse
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public MustInherit Class vItem
    Implements IComparable


    Protected m_sName As String
    ''' <summary>
    ''' Assigned by IDVergeber.makeID in the constructor; the nID setter can overwrite it later.
    ''' </summary>
    Private m_nID As Integer
    Private m_nSize As Integer          ' Wird für den Überlapp Check Gebraucht    ( 1,2,3 uns so weiter )
    Private m_nOrder As Integer         ' Ganz normal als Ordnungsnummer in der liste

    ''' <summary>
    ''' Left, Top, Width, Height and Size read and write this rectangle directly, and SherlockItem
    ''' uses it for hit tests.
    ''' </summary>
    Protected m_rect As RectangleF = Nothing            '  Die Darstellungrechteck wird auch als Marker verwendet



    ''' <summary>
    ''' Setzt eine ID Nummer
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        m_nID = IDVergeber.makeID(Me)
    End Sub

    ''' <summary>
    ''' Zeichnet das Object
    ''' </summary>
    ''' <param name="gr"></param>
    ''' <remarks></remarks>
    Public MustOverride Sub Draw(ByRef gr As Graphics)

    ''' <summary>
    ''' Befehl erzeugt eine Kopie des Items (Sollte überschrrieben werden)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function CopyMe() As vItem


    ''' <summary>
    ''' Vergleicht zwei Items nach ihrer Grösse
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        ' Orders items only by m_nSize, so sizes 2 and 5 give -1. For an argument that is not a
        ' vItem, including Nothing, the function ends without a Return and yields 0, so it counts
        ' as equal.
        If TypeOf obj Is vItem Then
            Dim b As vItem = CType(obj, vItem)
            Return m_nSize.CompareTo(b.m_nSize)
        End If
    End Function

    Public Overridable Sub DrawItem(ByRef gr As Graphics)
        ' Draws the name at the rectangle's top-left corner with ListFont in black; width and
        ' height are not used here.
        gr.DrawString(m_sName, ListFont, Brushes.Black, left, top)
    End Sub

    Public Overridable Sub DrawActivItem(ByRef gr As Graphics)
        gr.DrawString(m_sName, ListFont, Brushes.Black, left, top)
        ' The red frame sits one unit outside the rectangle on every side: a rect at (10,20) sized
        ' 66x10 gives a frame at (9,19) sized 68x12.
        gr.DrawRectangle(Pens.Red, left - 1, top - 1, m_rect.Width + 2, m_rect.Height + 2)
    End Sub

    Public Function MeasureItem() As SizeF

        ' A new SizeF is 0x0, so only the fixed width of 66 is set, and the height becomes 0 + 10.
        Dim s As New SizeF
        s.Width = 66

        ' Writes the measured size into m_rect while keeping its position, so later hit tests and
        ' the active frame use 66x10.
        m_rect.Width = s.Width
        m_rect.Height = s.Height + 10

        Return m_rect.Size

    End Function

    Public Overridable Function SherlockItem(ByVal x As Single, ByVal y As Single) As vItem
        ' RectangleF.Contains includes the left and top edges but not the right and bottom ones,
        ' so with X=0 and Width=66 the point x=66 misses.
        If m_rect.Contains(x, y) Then
            Return Me
        End If
        Return Nothing
    End Function

    Public Sub DebugName()
    
    End Sub

#Region "Properties"

    Public ReadOnly Property sInfo() As String
        Get
            Return IDVergeber.getInfo(Me)
        End Get
    End Property

    Public ReadOnly Property g() As vItem
        Get
            Return Me
        End Get
    End Property

    Public Property sName() As String
        Get
            Return m_sName
        End Get
        Set(ByVal value As String)
            m_sName = value
        End Set
    End Property

    Public Property nID() As Integer
        Get
            Return m_nID
        End Get
        Set(ByVal value As Integer)
            m_nID = value
        End Set
    End Property

    ''' <summary>
    ''' Der Wert dient als Vergleich für die Grösse
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property nSize() As Integer
        Get
            Return m_nSize
        End Get
        Set(ByVal value As Integer)
            m_nSize = value
        End Set
    End Property


    Public Property nOrder() As Integer         ' Ganz normal als Ordnungsnummer in der liste
        Get
            Return m_nOrder
        End Get
        Set(ByVal value As Integer)
            m_nOrder = value
        End Set
    End Property

#End Region

#Region "LandscapeComponents"

    ''' <summary>
    ''' Wird beim Markieren des Typen benötigt
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub Berechnen()

    End Sub

    Public Property Top() As Single
        Get
            Return m_rect.Y
        End Get
        Set(ByVal value As Single)
            m_rect.Y = value
        End Set
    End Property


    Public Property Left() As Single
        Get
            Return m_rect.X
        End Get
        Set(ByVal value As Single)
            m_rect.X = value
        End Set
    End Property

    Public Property Width() As Single
        Get
            Return m_rect.Width
        End Get
        Set(ByVal value As Single)
            m_rect.Width = value
        End Set
    End Property

    Public Property Height() As Single
        Get
            Return m_rect.Height
        End Get
        Set(ByVal value As Single)
            m_rect.Height = value
        End Set
    End Property

    Public Property Size() As SizeF
        Get
            Return m_rect.Size
        End Get
        Set(ByVal value As SizeF)
            m_rect.Width = value.Width
            m_rect.Height = value.Height
        End Set
    End Property

#End Region

#Region "DB Interface"

#Region "DB Version 2"


    Public Function sTabellenName(ByRef t As Type) As String

        ' Splits the text from ToString at "+" and uses the second piece from its fourth character
        ' on, so "Outer+abcName" becomes "t_Name". Text without "+" leaves a(1) out of range and
        ' throws.
        Dim a() As String = Split(ToString, "+")
        Return "t_" & Mid(a(1), 4)
    End Function

    Public Function sCreateSQL() As String

        Dim a As System.Reflection.FieldInfo
        Dim i As Integer
        Dim t As Type = Me.GetType

        ' Instance fields of any visibility on the runtime type; FlattenHierarchy only affects
        ' static members, so it changes nothing here.
        Dim f() As System.Reflection.FieldInfo = t.GetFields( _
        Reflection.BindingFlags.Instance Or _
        Reflection.BindingFlags.Public Or _
        Reflection.BindingFlags.NonPublic _
        Or Reflection.BindingFlags.FlattenHierarchy _
        )

        Dim nFields As Integer = f.Length - 1

        ' The script drops the table before creating it, so running it removes any existing rows.
        Dim s As String = "DROP TABLE " & sTabellenName(t) & vbCrLf & _
            "CREATE TABLE " & sTabellenName(t) & vbCrLf & _
            "(" & vbCrLf
        Dim sVar As String

        ' Every field type ends up as nullable nvarchar(200); the Select only keeps the type cases
        ' apart.
        For i = 0 To nFields
            a = f(i)
            ' sVar starts as Nothing, which VB string concatenation treats as an empty string.
            sVar = sVar & a.Name

            Select Case a.FieldType.ToString

                Case "System.String"
                    sVar = sVar & " nvarchar(200) NULL"
                Case "System.Int32"
                    sVar = sVar & " nvarchar(200) NULL"

                Case "System.Single", "System.Double"       ' , oder . ?
                    sVar = sVar & " nvarchar(200) NULL"

                Case Else
                    sVar = sVar & " nvarchar(200) NULL"

            End Select

            ' The separator follows every field except the last, giving e.g. "a nvarchar(200)
            ' NULL, b nvarchar(200) NULL".
            If i < nFields Then
                sVar = sVar & ", "
            End If

        Next

        s = s & sVar & ")"

        Return s

    End Function


    Public Function sInsertSQL() As String

        Dim a As System.Reflection.FieldInfo
        Dim i As Integer
        Dim t As Type = Me.GetType


        Dim s As String = "INSERT INTO " & _
                sTabellenName(t) & " "
        Dim sVar As String
        Dim sVars As String

        Dim f() As System.Reflection.FieldInfo = t.GetFields( _
            Reflection.BindingFlags.Instance Or _
            Reflection.BindingFlags.Public Or _
            Reflection.BindingFlags.NonPublic _
            Or Reflection.BindingFlags.FlattenHierarchy _
            )
        Dim nFields As Integer = f.Length - 1

        ' Column names and values are built in one loop over the same field array, so both lists
        ' keep the same order. ToString is called on each field value, so a field holding Nothing
        ' throws NullReferenceException.
        For i = 0 To nFields
            a = f(i)
            sVar = sVar & a.Name

            Select Case a.FieldType.ToString

                Case "System.String"
                    ' Single quotes are doubled inside the literal, so it's becomes 'it''s'.
                    sVars = sVars & "'" & Replace(a.GetValue(Me).ToString, "'", "''") & "'"
                Case "System.Int32"
                    sVars = sVars & a.GetValue(Me).ToString

                Case "System.Single", "System.Double"       ' , oder . ?
                    ' Numbers printed with a comma decimal separator are turned into dot notation,
                    ' e.g. 1,5 becomes 1.5; integers are inserted unquoted as they print.
                    sVars = sVars & Replace(a.GetValue(Me).ToString, ",", ".")

                Case Else
                    sVars = sVars & "'" & Replace(a.GetValue(Me).ToString, "'", "''") & "'"

            End Select


            If i < nFields Then
                sVar = sVar & ", "
                sVars = sVars & ", "
            End If

        Next

        s = s & "(" & sVar & ") VALUES (" & sVars & ")"

        Return s

    End Function


#End Region

#End Region


    ''' <summary>
    ''' Returns a one-element array holding the runtime type; overriding classes can return more
    ''' types.
    ''' </summary>
    Public Overridable Function MyTypes() As System.Type()

        Dim t() As Type

        ReDim t(0)
        t(0) = Me.GetType

        Return t

    End Function

End Class
