' STAND-IN for Jet's Excel 8.0 ISAM (see OleDb.vb): a connection whose Extended Properties name
' "Excel 8.0" (HDR=Yes) is a workbook written with NPOI (HSSF, a real .xls). It takes the two
' statements Sys.DtToXls sends: CREATE TABLE [sheet](col text, ...) makes the sheet with its header
' row, INSERT INTO [sheet] VALUES(...) appends a row. The file is written when the connection closes.
Imports System.Globalization
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.Util

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetXls
        Private ReadOnly m_File As String
        Private ReadOnly m_Book As HSSFWorkbook
        Private m_Dirty As Boolean

        Public Sub New(ByVal File As String)
            m_File = File
            If IO.File.Exists(File) Then
                Using fs As IO.Stream = IO.File.OpenRead(File)
                    m_Book = New HSSFWorkbook(fs)
                End Using
            Else
                m_Book = New HSSFWorkbook
            End If
        End Sub

        Public Function Run(ByVal t As List(Of JetTok)) As Integer
            Dim w0 As String = JetSql.Word(t, 0)
            If t.Count < 4 OrElse Not ((w0 = "create" AndAlso JetSql.Word(t, 1) = "table") OrElse (w0 = "insert" AndAlso JetSql.Word(t, 1) = "into" AndAlso JetSql.Word(t, 3) = "values")) Then
                Throw New InvalidOperationException("Operation is not supported for this type of object.")
            End If
            Dim Name As String = WorkbookUtil.CreateSafeSheetName(t(2).S)
            Dim Sheet = If(w0 = "create", m_Book.CreateSheet(Name), m_Book.GetSheet(Name))
            If Sheet Is Nothing Then Throw New InvalidOperationException("The Microsoft Jet database engine could not find the object '" & t(2).S & "'.")
            Dim Row = Sheet.CreateRow(If(w0 = "create", 0, Sheet.LastRowNum + 1))
            ' Each item at depth 1 gives a cell: a column's name (its first token) or a value.
            Dim n As Integer = 0
            Dim Depth As Integer = 0
            Dim Item As String = Nothing
            Dim IsText As Boolean = False
            For k As Integer = If(w0 = "create", 3, 4) To t.Count - 1
                If t(k).K = "p"c AndAlso (t(k).S = "(" OrElse t(k).S = ")" OrElse t(k).S = ",") Then
                    If t(k).S = "(" Then Depth += 1
                    If Depth = 1 AndAlso t(k).S <> "(" Then
                        Dim d As Double
                        If IsText OrElse w0 = "create" Then
                            Row.CreateCell(n).SetCellValue(Item)
                        ElseIf Double.TryParse(Item, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
                            Row.CreateCell(n).SetCellValue(d)
                        End If
                        n += 1
                        Item = Nothing
                        IsText = False
                    End If
                    If t(k).S = ")" Then Depth -= 1
                ElseIf Depth = 1 AndAlso (Item Is Nothing OrElse w0 = "insert") Then
                    If w0 = "create" Then
                        Item = t(k).S
                    Else
                        Item &= t(k).S
                        IsText = IsText OrElse t(k).K = "s"c
                    End If
                End If
            Next
            m_Dirty = True
            Return If(w0 = "create", 0, 1)
        End Function

        Public Sub Save()
            If Not m_Dirty Then Exit Sub
            Using fs As New IO.FileStream(m_File, IO.FileMode.Create)
                m_Book.Write(fs)
            End Using
            m_Dirty = False
        End Sub
    End Class

End Namespace
