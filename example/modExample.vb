' Plays the calling program:
' Example.exe <UserName> [<CommURL> <SQLServer> <DSN> <DBUserName> <DBPassword> <Site> <ActivityCode> <R_ID> <O_ID>]
Module modExample

    Sub Main(ByVal args() As String)

        ' Seeded so the printout shows whether Display assigned them.
        Dim sOldPassword As String = "(unchanged)"
        Dim sNewPassword As String = "(unchanged)"
        Dim frm As New ElviZo.frmPassword2
        ' args(0) is needed even in the short form; with no arguments this line throws
        ' IndexOutOfRangeException.
        Dim bOK As Boolean = frm.Display(args(0), sOldPassword, sNewPassword)
        Console.WriteLine("Display: " & bOK & " old=" & sOldPassword & " new=" & sNewPassword)
        ' The three logging calls read args(0) to args(9), so they run only when all ten are
        ' given.
        If args.Length < 10 Then Exit Sub

        Dim sError As String = ""
        Dim iStatus As Integer = ElviZo.LogAction(args(1), args(2), args(3), args(4), args(5), args(6), args(0), args(7), sError)
        Console.WriteLine("LogAction: " & iStatus & " " & sError)
        ' Cleared between calls so each printed message belongs to that call alone.
        sError = ""
        iStatus = ElviZo.LogActionWithRecord(args(1), args(2), args(3), args(4), args(5), args(6), args(0), args(7), args(8), sError)
        Console.WriteLine("LogActionWithRecord: " & iStatus & " " & sError)
        sError = ""
        iStatus = ElviZo.LogActionWithObject(args(1), args(2), args(3), args(4), args(5), args(6), args(0), args(7), args(9), sError)
        Console.WriteLine("LogActionWithObject: " & iStatus & " " & sError)

    End Sub

End Module
