Imports System.Data.OleDb

Namespace Global.NS_DBEngine

    ''' <summary>
    ''' One Jet 4.0 database file (path\file) reached through System.Data.OleDb. Every call takes the
    ''' same lock, because the reading thread and the window share App_DB.
    ''' </summary>
    Public Class DBEngine

        Public Enum ErrType
            ErrSuccess = 0
            FileNoExist = 1
            ErrConnect = 2
        End Enum

        Private Const cnProvider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        Private Const cnPwdStr As String = ";Jet OLEDB:Database Password="

        Private m_Path As String = ""
        Private m_FileName As String = ""
        Private m_LastError As String = ""
        Private m_Conn As OleDbConnection
        Private ReadOnly m_Lock As New Object

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only keeps the folder and the file name; the disk is not touched until Connect or CreateDB.
        ''' </summary>
        Public Sub New(ByVal Path As String, ByVal FileName As String)
            m_Path = Path
            m_FileName = FileName
        End Sub

        Public Sub SetPath(ByVal Path As String)
            m_Path = Path
        End Sub

        Public Sub SetFileName(ByVal FileName As String)
            m_FileName = FileName
        End Sub

        Public Function GetPath() As String
            Return m_Path
        End Function

        Public Function GetFileName() As String
            Return m_FileName
        End Function

        Public Function GetLastError() As String
            Return m_LastError
        End Function

        Private Function FullName() As String
            Return m_Path & "\" & m_FileName
        End Function

        Private Function ConnStr(ByVal Password As String) As String
            Return cnProvider & FullName() & cnPwdStr & Password
        End Function

        ''' <summary>
        ''' Changes the database password from OldPassword to NewPassword (ALTER DATABASE PASSWORD,
        ''' on a connection of its own); nothing is done when both are the same.
        ''' </summary>
        Public Sub SetPassword(ByVal OldPassword As String, ByVal NewPassword As String)
            If OldPassword = NewPassword Then Exit Sub
            SyncLock m_Lock
                Try
                    Using Conn As New OleDbConnection(ConnStr(OldPassword))
                        Conn.Open()
                        Dim Cmd As New OleDbCommand("ALTER DATABASE PASSWORD " & PwdLiteral(NewPassword) & " " & PwdLiteral(OldPassword), Conn)
                        Cmd.ExecuteNonQuery()
                    End Using
                Catch ex As Exception
                    m_LastError = ex.Message
                End Try
            End SyncLock
        End Sub

        Private Function PwdLiteral(ByVal Password As String) As String
            If Password = "" Then Return "NULL"
            Return "[" & Password & "]"
        End Function

        ''' <summary>
        ''' Opens path\file. Returns FileNoExist when the file is missing; an open connection is kept.
        ''' </summary>
        Public Function Connect(ByVal Password As String) As ErrType
            SyncLock m_Lock
                If Not m_Conn Is Nothing Then Return ErrType.ErrSuccess
                If Not IO.File.Exists(FullName()) Then
                    m_LastError = FullName() & " does not exist."
                    Return ErrType.FileNoExist
                End If
                Try
                    m_Conn = New OleDbConnection(ConnStr(Password))
                    m_Conn.Open()
                    Return ErrType.ErrSuccess
                Catch ex As Exception
                    m_LastError = ex.Message
                    m_Conn = Nothing
                    Return ErrType.ErrConnect
                End Try
            End SyncLock
        End Function

        Public Sub Disconnect()
            SyncLock m_Lock
                If m_Conn Is Nothing Then Exit Sub
                m_Conn.Close()
                m_Conn.Dispose()
                m_Conn = Nothing
            End SyncLock
        End Sub

        Public Function IsDBExist() As Boolean
            Return IO.File.Exists(FullName())
        End Function

        ''' <summary>
        ''' Creates the folder and an empty database file. The Jet stand-in (stubs/OleDb) makes the
        ''' file when its connection first opens it.
        ''' </summary>
        Public Sub CreateDB()
            SyncLock m_Lock
                Try
                    IO.Directory.CreateDirectory(m_Path)
                    Using Conn As New OleDbConnection(ConnStr(""))
                        Conn.Open()
                    End Using
                Catch ex As Exception
                    m_LastError = ex.Message
                End Try
            End SyncLock
        End Sub

        ''' <summary>
        ''' The file's size in bytes.
        ''' </summary>
        Public Function DBSize() As Long
            Return FileLen(FullName())
        End Function

        ''' <summary>
        ''' Compacts the file (the stand-in's VACUUM), on the open connection or on one of its own.
        ''' </summary>
        Public Sub ReduceDBS(ByVal Password As String)
            SyncLock m_Lock
                Try
                    If m_Conn Is Nothing Then
                        Using Conn As New OleDbConnection(ConnStr(Password))
                            Conn.Open()
                            Dim Cmd As New OleDbCommand("VACUUM", Conn)
                            Cmd.ExecuteNonQuery()
                        End Using
                    Else
                        Dim Cmd As New OleDbCommand("VACUUM", m_Conn)
                        Cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    m_LastError = ex.Message
                End Try
            End SyncLock
        End Sub

        ''' <summary>
        ''' Runs one statement. A query gives its rows in Tables(0); another statement gives an empty
        ''' DataSet. On failure OK is False, GetLastError tells why and Nothing is returned.
        ''' </summary>
        Public Function SQL(ByVal SQLString As String, ByRef OK As Boolean) As DataSet
            SyncLock m_Lock
                OK = False
                If m_Conn Is Nothing Then
                    m_LastError = "Not connected: " & FullName()
                    Return Nothing
                End If
                Try
                    Dim Ds As New DataSet
                    Dim Da As New OleDbDataAdapter(New OleDbCommand(SQLString, m_Conn))
                    Da.Fill(Ds)
                    OK = True
                    Return Ds
                Catch ex As Exception
                    m_LastError = ex.Message
                    Return Nothing
                End Try
            End SyncLock
        End Function

        ''' <summary>
        ''' Runs SQLs(Start) to SQLs(Start + Count - 1) in order. True when every one succeeded.
        ''' </summary>
        Public Function SQL(ByVal SQLs() As String, ByVal Start As Integer, ByVal Count As Integer) As Boolean
            Dim OK As Boolean
            Dim AllOK As Boolean = True
            SyncLock m_Lock
                For i As Integer = Start To Start + Count - 1
                    SQL(SQLs(i), OK)
                    AllOK = AllOK And OK
                Next
            End SyncLock
            Return AllOK
        End Function

    End Class

End Namespace
