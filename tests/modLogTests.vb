Imports Npgsql
Imports Xunit

' Runs against the database that db/setup.sh sets up.
Public Class modLogTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own user name and ReadEntry
    ''' sees only that test's rows.
    ''' </summary>
    Private ReadOnly m_sUserName As String = "test-" & Guid.NewGuid().ToString("N")
    Private m_sError As String = ""

    ' The entry that this test's user name wrote, as LocationCode|ActivityCode|R_ID|O_ID.
    Private Function ReadEntry() As String
        Using conn As New NpgsqlConnection("Host=localhost;Database=elvizo;Username=elvizo;Password=elvizo")
            conn.Open()
            ' Every matching row is joined with ';', so a second entry would make the string
            ' differ; a NULL R_ID or O_ID shows as '-', and rows without LogTime are left out.
            Using cmd As New NpgsqlCommand("SELECT string_agg(concat_ws('|', LocationCode, ActivityCode, coalesce(R_ID, '-'), coalesce(O_ID, '-')), ';') FROM ActivityLog WHERE UserName = @u AND LogTime IS NOT NULL", conn)
                cmd.Parameters.AddWithValue("u", m_sUserName)
                Return CStr(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    <Fact>
    Public Sub LogActionWritesEntry()
        ' The URL is under the reserved .invalid domain; the entry must still be written.
        Assert.Equal(0, LogAction("http://comm.invalid/", "localhost", "elvizo", "elvizo", "elvizo", "SITE1", m_sUserName, "LOGIN", m_sError))
        Assert.Equal("SITE1|LOGIN|-|-", ReadEntry())
    End Sub

    <Fact>
    Public Sub LogActionWithRecordWritesEntryWithRecord()
        Assert.Equal(0, LogActionWithRecord("http://comm.invalid/", "localhost", "elvizo", "elvizo", "elvizo", "SITE1", m_sUserName, "EDIT", "R42", m_sError))
        Assert.Equal("SITE1|EDIT|R42|-", ReadEntry())
    End Sub

    <Fact>
    Public Sub LogActionWithObjectWritesEntryWithObject()
        Assert.Equal(0, LogActionWithObject("http://comm.invalid/", "localhost", "elvizo", "elvizo", "elvizo", "SITE1", m_sUserName, "VIEW", "O7", m_sError))
        Assert.Equal("SITE1|VIEW|-|O7", ReadEntry())
    End Sub

    <Fact>
    Public Sub FailedCallReturnsOneWithReportedMessage()
        ' The database name "nosuch" makes the connection fail, so the call returns 1 and m_sError
        ' carries the server's message.
        Assert.Equal(1, LogAction("http://comm.invalid/", "localhost", "nosuch", "elvizo", "elvizo", "SITE1", m_sUserName, "LOGIN", m_sError))
        Assert.Contains("""nosuch"" does not exist", m_sError)
    End Sub

End Class
