Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Each test builds a fresh form, drives it from its Shown event through the act callback, and
''' checks Display's return value and the ByRef passwords it hands back.
''' </summary>
Public Class frmPassword2Tests

    ' Displays the dialog as the calling program does, and runs act on it once it is shown.
    Private Function Display(ByVal act As Action(Of frmPassword2), ByRef sOldPassword As String, ByRef sNewPassword As String) As Boolean
        Dim frm As New frmPassword2
        ' Attached before Display is called, so act runs once the form is on screen; in every test
        ' act ends by closing the form through OK or Cancel.
        AddHandler frm.Shown, Sub() act(frm)
        Return frm.Display("alice", sOldPassword, sNewPassword)
    End Function

    <Fact>
    Public Sub OkWithMatchingPasswordsReturnsTrimmedPasswords()
        ' The seeds show whether Display wrote to the ByRef arguments.
        Dim sOld As String = "(unchanged)", sNew As String = "(unchanged)", sUserName As String = ""
        Dim bOK As Boolean = Display(Sub(frm)
                                         sUserName = frm.txtUserName.Text
                                         ' Padded with spaces so the asserts below check that the
                                         ' returned passwords come back trimmed.
                                         frm.txtOldPassword.Text = " old "
                                         frm.txtNewPassword.Text = " new "
                                         frm.txtConfirmNewPassword.Text = " new "
                                         frm.btnOK.PerformClick()
                                     End Sub, sOld, sNew)
        Assert.True(bOK)
        Assert.Equal("alice", sUserName)
        Assert.Equal("old", sOld)
        Assert.Equal("new", sNew)
    End Sub

    <Fact>
    Public Sub CancelReturnsFalseAndKeepsCallersValues()
        Dim sOld As String = "(unchanged)", sNew As String = "(unchanged)"
        Dim bOK As Boolean = Display(Sub(frm)
                                         frm.txtOldPassword.Text = "old"
                                         frm.txtNewPassword.Text = "new"
                                         frm.txtConfirmNewPassword.Text = "new"
                                         ' Cancels through the menu item; the passwords typed
                                         ' above must not reach the caller.
                                         frm.mnuCancel.PerformClick()
                                     End Sub, sOld, sNew)
        Assert.False(bOK)
        Assert.Equal("(unchanged)", sOld)
        Assert.Equal("(unchanged)", sNew)
    End Sub

    <Fact>
    Public Sub OkWithDifferentPasswordsShowsMessageAndStaysOpen()
        Dim sOld As String = "(unchanged)", sNew As String = "(unchanged)", sMessageCaption As String = ""
        Dim bStillOpen As Boolean
        Dim bOK As Boolean = Display(Sub(frm)
                                         ' closes the message box once it is up
                                         Dim tmr As New Timer With {.Interval = 300}
                                         ' A Windows Forms timer ticks on the UI thread, so it can
                                         ' fire while the click below is still being handled; any
                                         ' open form other than frm is taken as the message, its
                                         ' caption is kept, it is closed and the timer is stopped.
                                         AddHandler tmr.Tick, Sub()
                                                                  Dim msg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot frm)
                                                                  If msg IsNot Nothing Then sMessageCaption = msg.Text : msg.Close() : tmr.Stop()
                                                              End Sub
                                         tmr.Start()
                                         ' These differ only by a trailing space, and the test
                                         ' expects them to count as different even though OK
                                         ' returns trimmed passwords.
                                         frm.txtNewPassword.Text = "new "
                                         frm.txtConfirmNewPassword.Text = "new"
                                         frm.mnuOK.PerformClick()
                                         ' Read right after the click to show that the mismatch
                                         ' left the form open.
                                         bStillOpen = frm.Visible
                                         ' Closes through Cancel so Display returns, and reports
                                         ' False.
                                         frm.btnCancel.PerformClick()
                                     End Sub, sOld, sNew)
        Assert.Equal("Change Password", sMessageCaption)
        Assert.True(bStillOpen)
        Assert.False(bOK)
        Assert.Equal("(unchanged)", sNew)
    End Sub

End Class
