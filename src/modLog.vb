' Writes activity log entries by running a stored procedure through clsRENSAFENCommXML. Each
' function packs its values into a Collection of clsCommDBParam objects numbered by position, sets
' the connection fields on a new clsRENSAFENCommXML and calls ExecuteProcedure with the procedure
' name and parameter count. The functions differ only in an optional fourth identifier and the
' procedure they call. Each returns 0 on success and 1 otherwise, with sError filled from
' LastError when the call reports a nonzero status.
Option Strict On
Option Explicit On

Imports RENSAFENCommXML

Module modLog

    Public Function LogAction(ByVal sCommURL As String, ByVal sSQLServer As String, ByVal sDSN As String, ByVal sDBUserName As String, ByVal sDBPassword As String, ByVal sSite As String, ByVal sUserName As String, ByVal sLogAction As String, ByRef sError As String) As Integer

        On Error GoTo Proc_Err

        ' Preset to 1 so every exit path, including Proc_Err after a runtime error, reports
        ' failure; only a zero status from ExecuteProcedure changes it to 0.
        LogAction = 1

        Dim colParams As Collection = New Collection()
        Dim param As clsCommDBParam

        ' Positions 1 to 3 follow the order in which parameters are added, and the count of 3
        ' passed to ExecuteProcedure equals the number added here.
        param = New clsCommDBParam("LocationCode", 1, False, sSite, Nothing, False)
        colParams.Add(param)
        param = New clsCommDBParam("UserName", 2, False, sUserName, Nothing, False)
        colParams.Add(param)
        param = New clsCommDBParam("ActivityCode", 3, False, sLogAction, Nothing, False)
        colParams.Add(param)

        Dim oXML As New clsRENSAFENCommXML
        oXML.CommURL = sCommURL
        oXML.SQLServer = sSQLServer
        oXML.DSN = sDSN
        oXML.DBUserName = sDBUserName
        oXML.DBPassword = sDBPassword
        Dim iStatus As Integer = oXML.ExecuteProcedure("LogInsert", False, True, 3, colParams)
        ' Any nonzero status counts as failure; sError is written only on this path and is left
        ' untouched on success.
        If iStatus <> 0 Then
            sError = oXML.LastError()
        Else
            LogAction = 0
        End If

Proc_Exit:
        Exit Function

' A runtime error is shown in a message box instead of being raised, sError is not set, and the
' function returns the preset 1.
Proc_Err:
        MsgBox("modLog.LogAction: " & Err.Number & " - " & Err.Description)

    End Function

    Public Function LogActionWithRecord(ByVal sCommURL As String, ByVal sSQLServer As String, ByVal sDSN As String, ByVal sDBUserName As String, ByVal sDBPassword As String, ByVal sSite As String, ByVal sUserName As String, ByVal sLogAction As String, ByVal sR_ID As String, ByRef sError As String) As Integer

        On Error GoTo Proc_Err

        LogActionWithRecord = 1

        Dim colParams As Collection = New Collection()
        Dim param As clsCommDBParam

        param = New clsCommDBParam("LocationCode", 1, False, sSite, Nothing, False)
        colParams.Add(param)
        param = New clsCommDBParam("UserName", 2, False, sUserName, Nothing, False)
        colParams.Add(param)
        param = New clsCommDBParam("ActivityCode", 3, False, sLogAction, Nothing, False)
        colParams.Add(param)
        ' R_ID takes position 4, so the count passed to ExecuteProcedure below is 4 instead of 3.
        param = New clsCommDBParam("R_ID", 4, False, sR_ID, Nothing, False)
        colParams.Add(param)

        Dim oXML As New clsRENSAFENCommXML
        oXML.CommURL = sCommURL
        oXML.SQLServer = sSQLServer
        oXML.DSN = sDSN
        oXML.DBUserName = sDBUserName
        oXML.DBPassword = sDBPassword
        Dim iStatus As Integer = oXML.ExecuteProcedure("LogRecordInsert", False, True, 4, colParams)
        If iStatus <> 0 Then
            sError = oXML.LastError()
        Else
            LogActionWithRecord = 0
        End If

Proc_Exit:
        Exit Function

Proc_Err:
        MsgBox("modLog.LogActionWithRecord: " & Err.Number & " - " & Err.Description)

    End Function

    Public Function LogActionWithObject(ByVal sCommURL As String, ByVal sSQLServer As String, ByVal sDSN As String, ByVal sDBUserName As String, ByVal sDBPassword As String, ByVal sSite As String, ByVal sUserName As String, ByVal sLogAction As String, ByVal sO_ID As String, ByRef sError As String) As Integer

        On Error GoTo Proc_Err

        LogActionWithObject = 1

        Dim colParams As Collection = New Collection()
        Dim param As clsCommDBParam

        param = New clsCommDBParam("LocationCode", 1, False, sSite, Nothing, False)
        colParams.Add(param)
        param = New clsCommDBParam("UserName", 2, False, sUserName, Nothing, False)
        colParams.Add(param)
        param = New clsCommDBParam("ActivityCode", 3, False, sLogAction, Nothing, False)
        colParams.Add(param)
        ' Same layout as LogActionWithRecord, with O_ID in position 4 and LogObjectInsert as the
        ' procedure.
        param = New clsCommDBParam("O_ID", 4, False, sO_ID, Nothing, False)
        colParams.Add(param)

        Dim oXML As New clsRENSAFENCommXML
        oXML.CommURL = sCommURL
        oXML.SQLServer = sSQLServer
        oXML.DSN = sDSN
        oXML.DBUserName = sDBUserName
        oXML.DBPassword = sDBPassword
        Dim iStatus As Integer = oXML.ExecuteProcedure("LogObjectInsert", False, True, 4, colParams)
        If iStatus <> 0 Then
            sError = oXML.LastError()
        Else
            LogActionWithObject = 0
        End If

Proc_Exit:
        Exit Function

Proc_Err:
        MsgBox("modLog.LogActionWithObject: " & Err.Number & " - " & Err.Description)

    End Function

End Module
