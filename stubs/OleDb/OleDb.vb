' Stand-in for the Microsoft Jet 4.0 engine behind System.Data.OleDb, for building and running
' off Windows (Mono has no OleDb). It holds only the members RptGenerator calls and hands the
' work to SQLite through Mono.Data.Sqlite: the file named by "Data Source=" is opened as an
' SQLite database (the sample ETAIREIA_XYZ.mdb is made from stubs/ETAIREIA_XYZ.sql at build).
' Of Jet's SQL it carries over only what SQLite reads otherwise: #date# literals, and text
' compared with = and LIKE and sorted by ORDER BY without regard to case, Greek letters included.
' RptGenerator.vbproj compiles this file into RptGenerator itself when not on Windows.

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Private _DataSource As String = ""
        Private _Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            ' Only Data Source matters; the Provider part names Jet and is left aside.
            Dim Builder As New Common.DbConnectionStringBuilder
            Builder.ConnectionString = connectionString
            If Builder.ContainsKey("Data Source") Then _DataSource = CStr(Builder("Data Source"))
        End Sub

        ' The SQLite connection the adapters run on; made on first use.
        Friend ReadOnly Property SqliteConnection() As SqliteConnection
            Get
                If _Sqlite Is Nothing Then
                    JetFunctions.Register()
                    Dim Builder As New SqliteConnectionStringBuilder
                    Builder.DataSource = _DataSource
                    Builder.FailIfMissing = True
                    _Sqlite = New SqliteConnection(Builder.ToString)
                End If
                Return _Sqlite
            End Get
        End Property

        Public Sub Open()
            ' Jet refuses a file that is not a database on opening; SQLite would only notice at
            ' the first query, or take an empty file for an empty database.
            Dim Header(15) As Byte
            Using fs As New FileStream(_DataSource, FileMode.Open, FileAccess.Read)
                If fs.Read(Header, 0, 16) < 16 OrElse Encoding.ASCII.GetString(Header, 0, 15) <> "SQLite format 3" Then
                    Throw New InvalidOperationException("Μη αναγνωρίσιμη μορφή βάσης δεδομένων '" & _DataSource & "'.")
                End If
            End Using
            SqliteConnection.Open()
        End Sub

        Public Sub Close()
            If Not _Sqlite Is Nothing Then _Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not _Sqlite Is Nothing Then _Sqlite.Dispose()
            _Sqlite = Nothing
        End Sub

        ' Laid out as OLE DB's table schema rowset (TABLE_NAME is column 2): the user tables for
        ' the table-type restriction "TABLE", the views (Access's saved queries) for "VIEW".
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim Catalog As New DataTable("Tables")
            Catalog.Columns.Add("TABLE_CATALOG", GetType(String))
            Catalog.Columns.Add("TABLE_SCHEMA", GetType(String))
            Catalog.Columns.Add("TABLE_NAME", GetType(String))
            Catalog.Columns.Add("TABLE_TYPE", GetType(String))
            Dim TableType As String = CStr(restrictions(3))
            Using Cmd As SqliteCommand = SqliteConnection.CreateCommand()
                Cmd.CommandText = "SELECT name FROM sqlite_master WHERE type = @type AND name NOT LIKE 'sqlite[_]%' ESCAPE '[' ORDER BY name"
                Cmd.Parameters.AddWithValue("@type", If(TableType = "VIEW", "view", "table"))
                Using Reader As SqliteDataReader = Cmd.ExecuteReader()
                    While Reader.Read()
                        Catalog.Rows.Add(Nothing, Nothing, Reader.GetString(0), TableType)
                    End While
                End Using
            End Using
            Return Catalog
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private _Adapter As SqliteDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            _Adapter = New SqliteDataAdapter(JetSql(selectCommandText), selectConnection.SqliteConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return _Adapter.Fill(dataSet, srcTable)
        End Function

        Public Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType, ByVal srcTable As String) As DataTable()
            Return _Adapter.FillSchema(dataSet, schemaType, srcTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not _Adapter Is Nothing Then _Adapter.Dispose()
        End Sub

        ' Jet's SQL as SQLite reads it. Outside quotes and brackets, #date# (written month first,
        ' as Jet reads it) becomes the date text as stored, 'yyyy-MM-dd' (with the time if it
        ' has one); each text literal takes the JETNOCASE collation so = and <> ignore case, and so
        ' does each term of the ORDER BY clause at the end, before its ASC or DESC.
        Private Shared Function JetSql(ByVal Sql As String) As String
            Return Regex.Replace(Sql, "'(?:[^']|'')*'|\[[^\]]*\]|""[^""]*""|#([^#]*)#|\b(?i:order\s+by\s).*", _
                Function(m As Match) As String
                    Select Case m.Value.Chars(0)
                        Case "'"c
                            Return m.Value & " COLLATE JETNOCASE"
                        Case "#"c
                            Dim d As Date = Date.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
                            Return "'" & d.ToString(If(d.TimeOfDay.Ticks = 0, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), Globalization.CultureInfo.InvariantCulture) & "'"
                        Case "o"c, "O"c
                            Return Regex.Replace(m.Value, "([^,]+?)(\s+(?:ASC|DESC))?(?=\s*(?:,|$))", "$1 COLLATE JETNOCASE$2", RegexOptions.IgnoreCase)
                        Case Else
                            Return m.Value
                    End Select
                End Function)
        End Function
    End Class

    ' Jet's text comparison for SQLite: case is ignored for every letter, Greek included
    ' (SQLite's own LIKE and NOCASE fold ASCII only).
    Friend NotInheritable Class JetFunctions
        Private Shared _Registered As Boolean

        Friend Shared Sub Register()
            If _Registered Then Return
            SqliteFunction.RegisterFunction(GetType(JetLike))
            SqliteFunction.RegisterFunction(GetType(JetNoCase))
            _Registered = True
        End Sub

        ' Text in capitals; Mono's ToUpperInvariant leaves the final sigma as it is.
        Private Shared Function Fold(ByVal Text As String) As String
            Return Text.ToUpperInvariant().Replace("ς"c, "Σ"c)
        End Function

        ' X LIKE Y calls like(Y, X): % any run of characters, _ any one.
        <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)> _
        Friend Class JetLike
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                If TypeOf args(0) Is DBNull OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
                Dim Pattern As String = "^" & Regex.Escape(Fold(Convert.ToString(args(0)))).Replace("%", ".*").Replace("_", ".") & "$"
                Return Regex.IsMatch(Fold(Convert.ToString(args(1))), Pattern, RegexOptions.Singleline)
            End Function
        End Class

        <SqliteFunction(Name:="JETNOCASE", FuncType:=FunctionType.Collation)> _
        Friend Class JetNoCase
            Inherits SqliteFunction
            Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
                Return String.CompareOrdinal(Fold(param1), Fold(param2))
            End Function
        End Class
    End Class

End Namespace
