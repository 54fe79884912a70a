' Stands in for the maker's clsCommDBParam, which can't be had: one stored-procedure parameter.
' It keeps the name, the ordinal (the parameter's position) and the value; the other arguments are
' taken as modLog passes them and not used.
Public Class clsCommDBParam

    Public Name As String
    Public Ordinal As Integer
    Public Value As Object

    Public Sub New(ByVal sName As String, ByVal iOrdinal As Integer, ByVal bOption1 As Boolean, ByVal oValue As Object, ByVal oOption As Object, ByVal bOption2 As Boolean)
        Name = sName
        Ordinal = iOrdinal
        Value = oValue
    End Sub

End Class
