Imports MySqlConnector

''' <summary>
''' MariaDB への接続（gcnnMain）。
''' </summary>
Public Class DbAccess

    ''' <summary>
    ''' One connection is opened in New and shared by every query until Close.
    ''' </summary>
    Private ReadOnly m_cnn As MySqlConnection

    Public Sub New(ByVal connectionString As String)
        m_cnn = New MySqlConnection(connectionString)
        ' Opening in the constructor makes a connection failure throw to the caller, and
        ' FK01_Initialize turns it into a message.
        m_cnn.Open()
    End Sub

    ''' <summary>
    ''' sql の結果で ds の tableName 表を作り直す。values は @p0, @p1, ... に順に渡す。
    ''' </summary>
    ''' <returns>行数／失敗時 -1</returns>
    Public Function ExecuteAdapter(ByVal sql As String, ByVal ds As DataSet, ByVal tableName As String, ParamArray values() As Object) As Integer
        Try
            Using cmd As New MySqlCommand(sql, m_cnn)
                For i As Integer = 0 To values.Length - 1
                    ' Parameters are named by position, so values must be in the same order as
                    ' @p0, @p1 and so on in the SQL.
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                ' The old table is dropped so that Fill builds fresh columns and rows instead of
                ' adding to the previous result.
                If ds.Tables.Contains(tableName) Then ds.Tables.Remove(tableName)
                Using da As New MySqlDataAdapter(cmd)
                    Return da.Fill(ds, tableName)
                End Using
            End Using
        Catch ex As Exception
            ' Any failure returns -1 and the exception text is dropped. Callers test for a result
            ' below 0.
            Return -1
        End Try
    End Function

    Public Sub Close()
        m_cnn.Close()
    End Sub

End Class
