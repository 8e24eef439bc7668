' Stand-in for ADODB (Connection, Recordset, Command) and ADOX.Catalog, Microsoft's data access
' components over the Jet engine, which can't be had here. The SQL goes to an SQLite file through
' Mono.Data.Sqlite; of the Access SQL forms SQLite lacks, only those the code uses are rewritten.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Linq
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB
    Public Class Connection
        Friend Db As SqliteConnection

        Public ReadOnly Property State
            Get
                Return If(Db Is Nothing, 0, 1)
            End Get
        End Property

        ' As with Jet, the file that Data Source names must exist (ADOX.Catalog.Create makes it).
        Public Sub Open(ByVal ConnectionString)
            Dim file = DataSource(ConnectionString)
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Could not find file '" & file & "'.")
            Db = New SqliteConnection("Data Source=" & file)
            Db.Open()
        End Sub

        Public Sub Close()
            Db.Close()
            Db = Nothing
        End Sub

        Public Function Execute(ByVal CommandText, Optional ByRef RecordsAffected = Nothing, Optional ByVal Options = -1)
            Return Run(CommandText, Nothing, RecordsAffected)
        End Function

        Friend Shared Function DataSource(ByVal ConnectionString) As String
            Return Regex.Match(CStr(ConnectionString), "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
        End Function

        ' Runs the SQL with the values bound to its ? marks in order. A SELECT fills rs (a new
        ' read-only recordset unless one is given); other SQL leaves it closed.
        Friend Function Run(ByVal Sql As Object, ByVal Values As IEnumerable(Of Object), ByRef Affected As Object, Optional ByVal rs As Recordset = Nothing) As Recordset
            If rs Is Nothing Then rs = New Recordset
            Using cmd As New SqliteCommand(Access(CStr(Sql)), Db)
                For Each v In If(Values, New Object() {})
                    cmd.Parameters.Add(New SqliteParameter With {.Value = ToDb(v)})
                Next
                Using r = cmd.ExecuteReader()
                    If r.FieldCount > 0 Then rs.Load(r)
                    Affected = r.RecordsAffected
                End Using
            End Using
            Return rs
        End Function

        ' Access SQL that SQLite lacks: SELECT TOP n becomes LIMIT n, Now() the local time as text.
        ' Quoted text is left as it is.
        Friend Shared Function Access(ByVal Sql As String) As String
            Dim limit = ""
            Sql = Regex.Replace(Sql, "'(?:[^']|'')*'|\bTOP\s+(\d+)\s+|\bNow\(\s*\)", Function(m As Match)
                                                                                  If m.Value.StartsWith("'") Then Return m.Value
                                                                                  If m.Groups(1).Success Then limit = " LIMIT " & m.Groups(1).Value : Return ""
                                                                                  Return "'" & ToDb(DateTime.Now) & "'"
                                                                              End Function, RegexOptions.IgnoreCase)
            Return Sql.TrimEnd(" "c, ";"c, vbCr, vbLf) & limit
        End Function

        ' Dates are stored as sortable text; True as -1, as Access keeps it.
        Friend Shared Function ToDb(ByVal v) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            Return v
        End Function
    End Class

    ' The interop class name that 003 AspCompat/AspFunctions.vb creates.
    Public Class ConnectionClass : Inherits Connection : End Class

    Public Class Recordset
        Private Opened As Boolean
        Private ReadOnly Names As New List(Of String), Rows As New List(Of Object())
        Private Pos As Integer
        Public PageSize = 10

        ' Read-only whatever the LockType: the code changes rows through SQL.
        Public Sub Open(ByVal Source, ByVal ActiveConnection, Optional ByVal CursorType = 0, Optional ByVal LockType = 1, Optional ByVal Options = -1)
            DirectCast(ActiveConnection, Connection).Run(Source, Nothing, Nothing, Me)
        End Sub

        Friend Sub Load(ByVal r As SqliteDataReader)
            Opened = True : Pos = 0
            Names.Clear() : Rows.Clear()
            For i = 0 To r.FieldCount - 1
                Names.Add(r.GetName(i))
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                For i = 0 To r.FieldCount - 1
                    row(i) = Value(r, i)
                Next
                Rows.Add(row)
            End While
        End Sub

        ' NULL reads as DBNull; whole numbers as Integer where they fit; a column declared as a
        ' date/time type as Date (text there that reads as no date stays text).
        Private Shared Function Value(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            Dim v As Object
            Try
                v = r.GetValue(i)
            Catch
                Dim d As Date
                v = r.GetString(i)
                If Date.TryParse(v, d) Then v = d
            End Try
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Public ReadOnly Property State
            Get
                Return If(Opened, 1, 0)
            End Get
        End Property

        Public Sub Close()
            Opened = False
        End Sub

        Public ReadOnly Property EOF
            Get
                Return Pos >= Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF
            Get
                Return Pos < 0 OrElse Rows.Count = 0
            End Get
        End Property

        Public ReadOnly Property RecordCount
            Get
                Return Rows.Count
            End Get
        End Property

        Private Sub Move(ByVal NumRecords)
            Pos = Math.Max(-1, Math.Min(Rows.Count, Pos + CInt(NumRecords)))
        End Sub

        Public Sub MoveNext()
            Move(1)
        End Sub

        Public Sub MoveFirst()
            Pos = 0
        End Sub

        Public ReadOnly Property PageCount
            Get
                Return CInt(Math.Ceiling(Rows.Count / PageSize))
            End Get
        End Property

        ' Setting it moves to the first record of that page; reading it gives -2 at BOF, -3 at EOF.
        Public Property AbsolutePage
            Get
                Return If(EOF, -3, If(BOF, -2, Pos \ PageSize + 1))
            End Get
            Set(ByVal value)
                Pos = 0
                Move((value - 1) * PageSize)
            End Set
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        ' rs("name") and rs(0): the value of the field in the current record.
        Default Public ReadOnly Property Item(ByVal Index)
            Get
                Return Current()(Ordinal(Index))
            End Get
        End Property

        Friend ReadOnly Property FieldCount As Integer
            Get
                Return Names.Count
            End Get
        End Property

        Friend Function FieldName(ByVal i As Integer) As String
            Return Names(i)
        End Function

        Friend Function Ordinal(ByVal Index) As Integer
            Dim i = If(TypeOf Index Is String, Find(Index), CInt(Index))
            If i < 0 OrElse i >= Names.Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & Index)
            Return i
        End Function

        Private Function Find(ByVal Name As String) As Integer
            Return Names.FindIndex(Function(n) String.Equals(n, Name, StringComparison.OrdinalIgnoreCase))
        End Function

        Private Function Current() As Object()
            If BOF OrElse EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            Return Rows(Pos)
        End Function
    End Class

    ' The interop class name that 003 AspCompat/AspFunctions.vb creates.
    Public Class RecordsetClass : Inherits Recordset : End Class

    Public Class Fields
        Private ReadOnly Rs As Recordset

        Friend Sub New(ByVal Rs As Recordset)
            Me.Rs = Rs
        End Sub

        Public ReadOnly Property Count
            Get
                Return Rs.FieldCount
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index) As Field
            Get
                Return New Field(Rs, Rs.Ordinal(Index))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly Rs As Recordset, I As Integer

        Friend Sub New(ByVal Rs As Recordset, ByVal I As Integer)
            Me.Rs = Rs
            Me.I = I
        End Sub

        Public ReadOnly Property Name
            Get
                Return Rs.FieldName(I)
            End Get
        End Property

        Public ReadOnly Property Value
            Get
                Return Rs(I)
            End Get
        End Property
    End Class

    ' The parameters bind in the order appended, to the ? marks of CommandText, as in ADO.
    Public Class Command
        Public ActiveConnection, CommandText
        Public ReadOnly Parameters As New Parameters

        Public Function CreateParameter(Optional ByVal Name = "", Optional ByVal Type = 0, Optional ByVal Direction = 1, Optional ByVal Size = 0, Optional ByVal Value = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        Public Function Execute(Optional ByRef RecordsAffected = Nothing)
            Return DirectCast(ActiveConnection, Connection).Run(CommandText, Parameters.Select(Function(p) p.Value), RecordsAffected)
        End Function
    End Class

    Public Class Parameters
        Inherits List(Of Parameter)

        Public Sub Append(ByVal Parameter As Parameter)
            Add(Parameter)
        End Sub
    End Class

    Public Class Parameter
        Public Name, Type, Direction, Size, Value
    End Class
End Namespace

Namespace ADOX
    Public Class Catalog
        ' Makes the empty database file that the connection string's Data Source names; like Jet,
        ' it fails when that file already exists.
        Public Sub Create(ByVal ConnectString)
            Dim file = ADODB.Connection.DataSource(ConnectString)
            If IO.File.Exists(file) Then Throw New IO.IOException("Database already exists: " & file)
            IO.File.Create(file).Dispose()
        End Sub
    End Class

    ' The interop class name that 003 AspCompat/AspFunctions.vb creates.
    Public Class CatalogClass : Inherits Catalog : End Class
End Namespace
