' STAND-IN for the Jet OLE DB 4.0 provider (Provider=Microsoft.Jet.OLEDB.4.0) and its Excel 8.0 ISAM,
' which exist on Windows only. These System.Data.OleDb classes are compiled into the program and win
' over System.Data's; they carry only the members the program calls. A .mdb file is handed on to
' SQLite (Mono.Data.Sqlite), after turning the Jet SQL the program sends into SQLite's (JetSql.vb); an
' "Excel 8.0" connection writes a real .xls through NPOI (JetXls.vb).
' The database password ("Jet OLEDB:Database Password=...") is accepted and NOT enforced: SQLite
' files have no password. A .mdb file that does not exist is created, empty, when a connection opens it.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Enum OleDbType
        VarBinary = 204
    End Enum

    Friend NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Friend Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Friend Class OleDbParameterCollection
        Friend ReadOnly List As New List(Of OleDbParameter)

        ''' <summary>
        ''' The value is bound as it is (a Byte() as a blob), so the type is not kept.
        ''' </summary>
        Public Function Add(ByVal ParameterName As String, ByVal DbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = ParameterName}
            List.Add(p)
            Return p
        End Function

        Default Public ReadOnly Property Item(ByVal ParameterName As String) As OleDbParameter
            Get
                Return List.Find(Function(p) p.ParameterName = ParameterName)
            End Get
        End Property
    End Class

    Friend Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""
        Friend Lite As SqliteConnection
        Friend Xls As JetXls

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        ''' <summary>
        ''' One value of the connection string, e.g. "Data Source"; a "quoted" value may hold ";".
        ''' </summary>
        Private Function Part(ByVal Key As String) As String
            Dim m = Text.RegularExpressions.Regex.Match(ConnectionString, "(?:^|;)\s*" & Key.Replace(" ", "\s*") & "\s*=\s*(""(?:[^""]|"""")*""|[^;]*)", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim v As String = m.Groups(1).Value.Trim
            If v.StartsWith("""") Then v = v.Substring(1, v.Length - 2).Replace("""""", """")
            Return v
        End Function

        Public Sub Open()
            Dim Src As String = Part("Data Source").Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Part("Extended Properties").IndexOf("Excel", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Xls = New JetXls(Src)
            Else
                Lite = New SqliteConnection("Data Source=" & Src & ";Synchronous=Off")
                Lite.Open()
            End If
        End Sub

        Public Sub Close()
            If Not Xls Is Nothing Then Xls.Save()
            Xls = Nothing
            If Not Lite Is Nothing Then Lite.Dispose()
            Lite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>
        ''' Tables only: the user tables, TABLE_NAME in column 2 and TABLE_TYPE "TABLE" in column 3.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal Schema As Guid, ByVal Restrictions As Object()) As DataTable
            If Schema <> OleDbSchemaGuid.Tables Then Throw New ArgumentException("Schema not supported: " & Schema.ToString)
            Dim t As New DataTable("Tables")
            For Each c As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                t.Columns.Add(c)
            Next
            If Restrictions IsNot Nothing AndAlso Restrictions.Length > 3 AndAlso Restrictions(3) IsNot Nothing AndAlso CStr(Restrictions(3)) <> "TABLE" Then Return t
            Using c As New SqliteCommand("select name from sqlite_master where type='table' and name not like 'sqlite!_%' escape '!' order by name collate nocase", Lite), r = c.ExecuteReader()
                While r.Read()
                    t.Rows.Add(DBNull.Value, DBNull.Value, r.GetString(0), "TABLE")
                End While
            End Using
            Return t
        End Function
    End Class

    Friend Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Me.CommandText = CommandText
            Me.Connection = Connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return JetSql.Run(Me, Nothing)
        End Function

        Public Function ExecuteScalar() As Object
            Dim t As New DataTable
            JetSql.Run(Me, t)
            If t.Rows.Count = 0 OrElse t.Columns.Count = 0 Then Return Nothing
            Return t.Rows(0)(0)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Private ReadOnly m_Cmd As OleDbCommand

        Public Sub New(ByVal SelectCommand As OleDbCommand)
            m_Cmd = SelectCommand
        End Sub

        ''' <summary>
        ''' A query adds its rows as table "Table"; any other statement is run and adds no table.
        ''' </summary>
        Public Function Fill(ByVal DataSet As DataSet) As Integer
            Dim t As New DataTable("Table")
            Dim n As Integer = JetSql.Run(m_Cmd, t)
            If t.Columns.Count > 0 Then DataSet.Tables.Add(t)
            Return n
        End Function
    End Class

End Namespace
