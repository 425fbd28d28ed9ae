Imports MySql.Data.MySqlClient

Public Class impuesto
    Inherits ClsTabla(Of impuesto)

    Public Property cuenta_id As Integer
    Public Property grupo As String
    Public Property tipo As String
End Class
