Imports MySql.Data.MySqlClient

''' <summary>
''' Row of the banco table, with nombre and orden as its columns.
''' </summary>
Public Class banco
    Inherits ClsTabla(Of banco)

    Public Property nombre As String
    Public Property orden As Integer
End Class
