Imports Mono.Data.Sqlite

Namespace Global.DataAccess
    Public Class SQLHelper
        ''' <summary>
        ''' Each call opens its own connection, and Using disposes it and the command on return or
        ''' exception; the result is the first column of the first row, or Nothing if there are no
        ''' rows.
        ''' </summary>
        Public Shared Function ExecuteScalar(strConn As String, strSQL As String) As Object
            Using conn As New SqliteConnection(strConn), cmd As New SqliteCommand(strSQL, conn)
                conn.Open()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' Same connection lifetime as ExecuteScalar; returns the number of rows the statement
        ''' changed.
        ''' </summary>
        Public Shared Function ExecuteNonQuery(strConn As String, strSQL As String) As Integer
            Using conn As New SqliteConnection(strConn), cmd As New SqliteCommand(strSQL, conn)
                conn.Open()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class
End Namespace
