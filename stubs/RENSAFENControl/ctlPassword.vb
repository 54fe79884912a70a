' Stands in for the maker's ctlPassword control, which can't be had: a text box that masks what
' is typed.
Public Class ctlPassword
    Inherits System.Windows.Forms.TextBox

    Public Sub New()
        Me.PasswordChar = "*"c
    End Sub

End Class
