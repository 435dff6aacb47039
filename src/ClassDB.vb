Imports System.Data.OleDb

'程序目录下 bmzxdb.MDB 的数据库操作
Public Class ClassDB
    ''' <summary>
    ''' Shared by every call. It is opened on first use and reset to Nothing by disp, so the next
    ''' call opens a fresh connection.
    ''' </summary>
    Private Shared conn As OleDbConnection

    '执行SQL，返回影响的行数，失败返回 -1
    Public Shared Function ExecuteNonQuery(ByVal sql As String) As Integer
        'Mono 没有 OleDb：新建连接就会在回收时使程序崩溃
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Return -1
        Try
            If conn Is Nothing Then
                conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(Application.StartupPath, "bmzxdb.MDB"))
                conn.Open()
            End If
            Using cmd As New OleDbCommand(sql, conn)
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' Any failure, such as bad SQL or a database that cannot be opened, returns -1, so
            ' callers test for a negative result.
            Return -1
        End Try
    End Function

    '关闭连接
    Public Shared Sub disp()
        If conn IsNot Nothing Then
            conn.Dispose()
            conn = Nothing
        End If
    End Sub
End Class
