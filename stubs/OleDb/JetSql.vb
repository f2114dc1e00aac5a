' STAND-IN for Jet OLE DB 4.0 (see OleDb.vb): turns the Jet SQL the program sends into SQLite's and
' runs it. The password is not enforced. Jet forms taken as they come:
'   "text" double-quoted literals, #date# literals, delete * from, select [distinct] top n (-> limit n),
'   True/False (-> -1/0, Jet's values), memo (-> longtext, so text stays text), text columns compare
'   without case as in Jet (collate nocase), ALTER DATABASE PASSWORD (nothing to do).
' Dates: a datetime column holds 'yyyy-MM-dd HH:mm:ss' text, so between, order by and Min work on time.
' #...# literals and text inserted into a datetime column (Date.ToString, current culture) are turned
' into that form. Rows read back with Jet's types: datetime -> Date, yesno -> Boolean, byte, integer
' (Int32), single, ...; an expression giving that date text (Min(RecordTime)) reads back as Date.
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' A token: K is "s" text literal, "d" date literal (S in storage form), "i" [identifier],
    ''' "w" word or number, "p" punctuation.
    ''' </summary>
    Friend Structure JetTok
        Public K As Char
        Public S As String
        Public Sub New(ByVal K As Char, ByVal S As String)
            Me.K = K
            Me.S = S
        End Sub
    End Structure

    Friend NotInheritable Class JetSql
        Private Const DateFmt As String = "yyyy-MM-dd HH:mm:ss"

        Friend Shared Function Lex(ByVal Sql As String) As List(Of JetTok)
            Dim L As New List(Of JetTok)
            Dim i As Integer = 0
            Dim j As Integer
            While i < Sql.Length
                Dim c As Char = Sql(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c OrElse c = """"c Then
                    Dim sb As New Text.StringBuilder
                    j = i + 1
                    Do
                        If j >= Sql.Length Then Throw New InvalidOperationException("Syntax error in string in query expression '" & Sql.Substring(i) & "'.")
                        If Sql(j) = c Then
                            If j + 1 < Sql.Length AndAlso Sql(j + 1) = c Then
                                sb.Append(c)
                                j += 2
                                Continue Do
                            End If
                            Exit Do
                        End If
                        sb.Append(Sql(j))
                        j += 1
                    Loop
                    L.Add(New JetTok("s"c, sb.ToString))
                    i = j + 1
                ElseIf c = "["c OrElse c = "#"c Then
                    j = Sql.IndexOf(If(c = "["c, "]"c, "#"c), i + 1)
                    If j < 0 Then Throw New InvalidOperationException("Syntax error in query expression '" & Sql.Substring(i) & "'.")
                    Dim v As String = Sql.Substring(i + 1, j - i - 1)
                    L.Add(If(c = "["c, New JetTok("i"c, v), New JetTok("d"c, JetDate(v))))
                    i = j + 1
                ElseIf IsWordChar(c) Then
                    j = i + 1
                    ' 1E-05 (Single.ToString) is one number.
                    While j < Sql.Length AndAlso (IsWordChar(Sql(j)) OrElse (Char.IsDigit(c) AndAlso "+-".IndexOf(Sql(j)) >= 0 AndAlso "eE".IndexOf(Sql(j - 1)) >= 0))
                        j += 1
                    End While
                    L.Add(New JetTok("w"c, Sql.Substring(i, j - i)))
                    i = j
                Else
                    j = i + 1
                    While "<>=!".IndexOf(c) >= 0 AndAlso j < Sql.Length AndAlso "<>=!".IndexOf(Sql(j)) >= 0
                        j += 1
                    End While
                    L.Add(New JetTok("p"c, Sql.Substring(i, j - i)))
                    i = j
                End If
            End While
            Return L
        End Function

        Private Shared Function IsWordChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c OrElse c = "@"c OrElse c = "$"c
        End Function

        ''' <summary>
        ''' A date as the program writes it (Date.ToString or Format, current culture) in storage form.
        ''' </summary>
        Friend Shared Function JetDate(ByVal s As String) As String
            Dim d As Date
            If Not Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) AndAlso
               Not Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                Throw New InvalidOperationException("Data type mismatch in criteria expression: '" & s & "'.")
            End If
            Return d.ToString(DateFmt, CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function Word(ByVal t As List(Of JetTok), ByVal i As Integer) As String
            If i >= 0 AndAlso i < t.Count AndAlso t(i).K = "w"c Then Return t(i).S.ToLowerInvariant
            Return ""
        End Function

        Private Shared Function Render(ByVal t As JetTok) As String
            Select Case t.K
                Case "s"c, "d"c
                    Return "'" & t.S.Replace("'", "''") & "'"
                Case "i"c
                    Return "[" & t.S & "]"
                Case Else
                    Return t.S
            End Select
        End Function

        ''' <summary>
        ''' Jet's type for a declared column type, or Nothing for an expression.
        ''' </summary>
        Private Shared Function JetType(ByVal Decl As String) As Type
            Select Case Text.RegularExpressions.Regex.Match(Decl.ToLowerInvariant, "^[a-z]*").Value
                Case "byte", "tinyint" : Return GetType(Byte)
                Case "short", "smallint" : Return GetType(Short)
                Case "integer", "int", "long", "counter", "autoincrement" : Return GetType(Integer)
                Case "single", "real" : Return GetType(Single)
                Case "double", "float", "number" : Return GetType(Double)
                Case "currency", "money", "decimal", "numeric" : Return GetType(Decimal)
                Case "datetime", "date", "time" : Return GetType(Date)
                Case "yesno", "bit", "logical", "boolean" : Return GetType(Boolean)
                Case "text", "char", "varchar", "memo", "longtext", "string", "note" : Return GetType(String)
                Case "longbinary", "image", "binary", "varbinary", "oleobject", "blob" : Return GetType(Byte())
            End Select
            Return Nothing
        End Function

        ''' <summary>
        ''' Runs Cmd; with Table given, a query's rows go into it. Returns rows affected or read.
        ''' </summary>
        Friend Shared Function Run(ByVal Cmd As OleDbCommand, ByVal Table As DataTable) As Integer
            Dim Conn As OleDbConnection = Cmd.Connection
            If Conn Is Nothing OrElse (Conn.Lite Is Nothing AndAlso Conn.Xls Is Nothing) Then
                Throw New InvalidOperationException("The command requires an open connection.")
            End If
            Dim t As List(Of JetTok) = Lex(Cmd.CommandText)
            If Not Conn.Xls Is Nothing Then Return Conn.Xls.Run(t)

            Dim w0 As String = Word(t, 0)
            Dim w1 As String = Word(t, 1)
            ' SQLite files have no password to change.
            If w0 = "alter" AndAlso w1 = "database" Then Return 0
            If w0 = "delete" AndAlso t.Count > 1 AndAlso t(1).S = "*" Then t.RemoveAt(1)
            Dim Create As Boolean = (w0 = "create" AndAlso w1 = "table")
            Dim Limit As String = ""
            Dim i As Integer = 0
            While i < t.Count
                If t(i).K = "w"c Then
                    Dim w As String = t(i).S.ToLowerInvariant
                    If w = "true" Then t(i) = New JetTok("w"c, "-1")
                    If w = "false" Then t(i) = New JetTok("w"c, "0")
                    If w = "top" AndAlso (Word(t, i - 1) = "select" OrElse Word(t, i - 1) = "distinct") AndAlso i + 1 < t.Count Then
                        Limit = " limit " & t(i + 1).S
                        t.RemoveRange(i, 2)
                        Continue While
                    End If
                    If Create AndAlso i > 0 AndAlso t(i - 1).K <> "p"c AndAlso Array.IndexOf({"text", "memo", "longtext", "char", "varchar"}, w) >= 0 Then
                        If w = "memo" Then t(i) = New JetTok("w"c, "longtext")
                        Dim k As Integer = i
                        If k + 1 < t.Count AndAlso t(k + 1).S = "(" Then k = t.FindIndex(k, Function(x) x.S = ")")
                        t.Insert(k + 1, New JetTok("w"c, "collate nocase"))
                    End If
                End If
                i += 1
            End While
            If w0 = "insert" AndAlso w1 = "into" AndAlso t.Count > 3 Then InsertDates(Conn.Lite, t)

            Using c As New SqliteCommand(String.Join(" ", t.ConvertAll(AddressOf Render)) & Limit, Conn.Lite)
                For Each p As OleDbParameter In Cmd.Parameters.List
                    c.Parameters.Add(New SqliteParameter(p.ParameterName, p.Value))
                Next
                If Table Is Nothing Then Return c.ExecuteNonQuery()
                Using r As SqliteDataReader = c.ExecuteReader()
                    If r.FieldCount = 0 Then Return r.RecordsAffected
                    Return Fill(r, Table)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' insert into T [(cols)] values(...): a text value bound for a datetime column is put in
        ''' storage form, as Jet turns text into a date.
        ''' </summary>
        Private Shared Sub InsertDates(ByVal Lite As SqliteConnection, ByVal t As List(Of JetTok))
            Dim Cols As New List(Of String)
            Dim Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using c As New SqliteCommand("pragma table_info([" & t(2).S & "])", Lite), r = c.ExecuteReader()
                While r.Read()
                    Cols.Add(r(1).ToString)
                    Types(r(1).ToString) = r(2).ToString
                End While
            End Using
            Dim k As Integer = 3
            If t(k).K = "p"c AndAlso t(k).S = "(" Then
                Cols.Clear()
                k += 1
                While k < t.Count AndAlso t(k).S <> ")"
                    If t(k).S <> "," Then Cols.Add(t(k).S)
                    k += 1
                End While
                k += 1
            End If
            If Word(t, k) <> "values" Then Exit Sub
            Dim n As Integer = 0
            Dim Depth As Integer = 0
            For k = k + 1 To t.Count - 1
                If t(k).K = "p"c Then
                    If t(k).S = "(" Then Depth += 1
                    If t(k).S = ")" Then Depth -= 1
                    If t(k).S = "," AndAlso Depth = 1 Then n += 1
                ElseIf t(k).K = "s"c AndAlso Depth = 1 AndAlso n < Cols.Count AndAlso Types.ContainsKey(Cols(n)) Then
                    If JetType(Types(Cols(n))) Is GetType(Date) Then t(k) = New JetTok("d"c, JetDate(t(k).S))
                End If
            Next
        End Sub

        Private Shared Function Fill(ByVal r As SqliteDataReader, ByVal Table As DataTable) As Integer
            Dim Rows As New List(Of Object())
            Dim i As Integer
            While r.Read()
                Dim v(r.FieldCount - 1) As Object
                For i = 0 To r.FieldCount - 1
                    Try
                        v(i) = r.GetValue(i)
                    Catch ex As Exception
                        v(i) = DBNull.Value
                    End Try
                Next
                Rows.Add(v)
            End While
            For i = 0 To r.FieldCount - 1
                Dim ty As Type = JetType(r.GetDataTypeName(i))
                If ty Is Nothing Then ty = ValueType(Rows, i)
                Dim Name As String = r.GetName(i)
                Dim n As String = Name
                Dim k As Integer = 0
                While Table.Columns.Contains(n)
                    k += 1
                    n = Name & k.ToString
                End While
                Table.Columns.Add(n, ty)
            Next
            For Each v As Object() In Rows
                For i = 0 To v.Length - 1
                    v(i) = ToJet(v(i), Table.Columns(i).DataType)
                Next
                Table.Rows.Add(v)
            Next
            Return Rows.Count
        End Function

        ''' <summary>
        ''' An expression column's type from its first value: whole numbers as Int32 (Jet's Long),
        ''' the stored date text as Date.
        ''' </summary>
        Private Shared Function ValueType(ByVal Rows As List(Of Object()), ByVal i As Integer) As Type
            For Each v As Object() In Rows
                If v(i) Is DBNull.Value Then Continue For
                If TypeOf v(i) Is Long Then Return GetType(Integer)
                Dim d As Date
                If TypeOf v(i) Is String AndAlso Date.TryParseExact(CStr(v(i)), DateFmt, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return GetType(Date)
                Return v(i).GetType
            Next
            Return GetType(Object)
        End Function

        Private Shared Function ToJet(ByVal v As Object, ByVal ty As Type) As Object
            If v Is DBNull.Value OrElse ty Is GetType(Object) Then Return v
            Try
                If ty Is GetType(Date) AndAlso TypeOf v Is String Then Return Date.ParseExact(CStr(v), DateFmt, CultureInfo.InvariantCulture)
                Return Convert.ChangeType(v, ty, CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return DBNull.Value
            End Try
        End Function
    End Class

End Namespace
