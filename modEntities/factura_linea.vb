Imports MySql.Data.MySqlClient

Public Class factura_linea
    Inherits ClsTabla(Of factura_linea)

    Public Property factura_id As Integer
End Class
