' Stands in for the maker's comm library, its comm service at CommURL and that service's SQL
' Server together, none of which can be had. ExecuteProcedure runs the named stored procedure
' directly on PostgreSQL (host SQLServer, database DSN, user DBUserName, password DBPassword),
' passing the values of the parameters 1 to iParamCount as parameters, in the order of their
' ordinals. It returns 0 when the procedure ran; on any failure it returns 1 and LastError() gives
' the message. CommURL is kept but not contacted.
Imports Npgsql

Public Class clsRENSAFENCommXML

    Public CommURL As String
    Public SQLServer As String
    Public DSN As String
    Public DBUserName As String
    Public DBPassword As String
    Private m_sLastError As String = ""

    Public Function ExecuteProcedure(ByVal sProcedure As String, ByVal bOption1 As Boolean, ByVal bOption2 As Boolean, ByVal iParamCount As Integer, ByVal colParams As Collection) As Integer

        Try
            Dim builder As New NpgsqlConnectionStringBuilder()
            builder.Host = SQLServer
            builder.Database = DSN
            builder.Username = DBUserName
            builder.Password = DBPassword

            Using conn As New NpgsqlConnection(builder.ConnectionString)
                conn.Open()
                Using cmd As New NpgsqlCommand("", conn)
                    Dim sArgs As New List(Of String)
                    For Each param As clsCommDBParam In colParams
                        cmd.Parameters.AddWithValue("p" & param.Ordinal, param.Value)
                    Next
                    For i As Integer = 1 To iParamCount
                        sArgs.Add("@p" & i)
                    Next
                    cmd.CommandText = "CALL " & sProcedure & "(" & String.Join(", ", sArgs) & ")"
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return 0
        Catch ex As Exception
            m_sLastError = ex.Message
            Return 1
        End Try

    End Function

    Public Function LastError() As String
        Return m_sLastError
    End Function

End Class
