' A modal dialog that asks for an old and a new password for a given user name. Display stores the
' name for Load to show, blocks in ShowDialog, then returns m_bOK and fills its ByRef password
' arguments only when it is True. OK sets the flag only when the two new-password boxes match, and
' the menu items route through the same button handlers.
Option Strict On
Option Explicit On

Public Class frmPassword2

    ''' <summary>
    ''' Stays False unless OK succeeds, so on a new instance closing the form any other way makes
    ''' Display return False.
    ''' </summary>
    Private m_bOK As Boolean = False
    Private m_sUserName As String = ""
    Private m_sOldPassword As String = ""
    Private m_sNewPassword As String = ""

    Public Function Display(ByVal sUserName As String, ByRef sOldPassword As String, ByRef sNewPassword As String) As Boolean

        m_sUserName = sUserName

        ' Control returns here only after btnOK or btnCancel (or the window itself) closes the
        ' form, so the fields below hold whatever those handlers stored.
        Me.ShowDialog()

        Display = m_bOK
        If m_bOK Then
            sUserName = m_sUserName
            sOldPassword = m_sOldPassword
            sNewPassword = m_sNewPassword
        End If

    End Function

    Private Sub frmPassword2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txtUserName.Text = m_sUserName

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        On Error GoTo Proc_Err

        'new passwords must match
        If Me.txtNewPassword.Text <> Me.txtConfirmNewPassword.Text Then
            MsgBox("The passwords you typed do not match.  Type the new password in both text boxes.", MsgBoxStyle.OkOnly, Me.Text)
        Else
            ' The match check compares the untrimmed text, so entries that differ only in
            ' surrounding spaces are rejected, while matching entries are stored trimmed.
            m_sOldPassword = Trim(Me.txtOldPassword.Text)
            m_sNewPassword = Trim(Me.txtNewPassword.Text)

            m_bOK = True
            Me.Close()
        End If

Proc_Exit:
        Exit Sub
Proc_Err:
        MsgBox("Error (" & Me.GetType().ToString() & ".btnOK_Click): " & Err.Number & " - " & Err.Description, MsgBoxStyle.OkOnly, Me.Text)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        m_bOK = False
        Me.Close()

    End Sub

    Private Sub mnuOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOK.Click

        Me.btnOK.Focus()
        ' Focusing the button first mirrors a real button press before the shared handler runs.
        Me.btnOK_Click(sender, e)

    End Sub

    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click

        Me.btnCancel.Focus()
        Me.btnCancel_Click(sender, e)

    End Sub

End Class
