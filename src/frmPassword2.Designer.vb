<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPassword2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mnuMain As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuOK = New System.Windows.Forms.MenuItem
        Me.mnuCancel = New System.Windows.Forms.MenuItem
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.lblOldPassword = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.txtOldPassword = New RENSAFENControl.ctlPassword
        Me.txtNewPassword = New RENSAFENControl.ctlPassword
        Me.lblNewPassword = New System.Windows.Forms.Label
        Me.txtConfirmNewPassword = New RENSAFENControl.ctlPassword
        Me.lblConfirmNewPassword = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.mnuOK)
        Me.mnuMain.MenuItems.Add(Me.mnuCancel)
        '
        'mnuOK
        '
        Me.mnuOK.Text = "OK"
        '
        'mnuCancel
        '
        Me.mnuCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(64, 226)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 15
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(145, 226)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        '
        'txtUserName
        '
        Me.txtUserName.Enabled = False
        Me.txtUserName.Location = New System.Drawing.Point(20, 45)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(200, 21)
        Me.txtUserName.TabIndex = 14
        '
        'lblOldPassword
        '
        Me.lblOldPassword.Location = New System.Drawing.Point(20, 74)
        Me.lblOldPassword.Name = "lblOldPassword"
        Me.lblOldPassword.Size = New System.Drawing.Size(119, 16)
        Me.lblOldPassword.Text = "Old Password:"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(20, 26)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(65, 16)
        Me.lblUserName.Text = "UserName:"
        '
        'txtOldPassword
        '
        Me.txtOldPassword.Location = New System.Drawing.Point(20, 93)
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.Size = New System.Drawing.Size(200, 21)
        Me.txtOldPassword.TabIndex = 19
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Location = New System.Drawing.Point(20, 141)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.Size = New System.Drawing.Size(200, 21)
        Me.txtNewPassword.TabIndex = 21
        '
        'lblNewPassword
        '
        Me.lblNewPassword.Location = New System.Drawing.Point(20, 122)
        Me.lblNewPassword.Name = "lblNewPassword"
        Me.lblNewPassword.Size = New System.Drawing.Size(119, 16)
        Me.lblNewPassword.Text = "New Password:"
        '
        'txtConfirmNewPassword
        '
        Me.txtConfirmNewPassword.Location = New System.Drawing.Point(20, 189)
        Me.txtConfirmNewPassword.Name = "txtConfirmNewPassword"
        Me.txtConfirmNewPassword.Size = New System.Drawing.Size(200, 21)
        Me.txtConfirmNewPassword.TabIndex = 24
        '
        'lblConfirmNewPassword
        '
        Me.lblConfirmNewPassword.Location = New System.Drawing.Point(20, 170)
        Me.lblConfirmNewPassword.Name = "lblConfirmNewPassword"
        Me.lblConfirmNewPassword.Size = New System.Drawing.Size(140, 16)
        Me.lblConfirmNewPassword.Text = "Confirm New Password:"
        '
        'frmPassword2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtConfirmNewPassword)
        Me.Controls.Add(Me.lblConfirmNewPassword)
        Me.Controls.Add(Me.txtNewPassword)
        Me.Controls.Add(Me.lblNewPassword)
        Me.Controls.Add(Me.txtOldPassword)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblOldPassword)
        Me.Controls.Add(Me.lblUserName)
        Me.Menu = Me.mnuMain
        Me.Name = "frmPassword2"
        Me.Text = "Change Password"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblOldPassword As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtOldPassword As RENSAFENControl.ctlPassword
    Friend WithEvents mnuOK As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents txtNewPassword As RENSAFENControl.ctlPassword
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents txtConfirmNewPassword As RENSAFENControl.ctlPassword
    Friend WithEvents lblConfirmNewPassword As System.Windows.Forms.Label
End Class
