Imports MySql.Data.MySqlClient

Public Class billete
    Inherits ClsTabla(Of billete)

    Public Property denominacion As Decimal
    Public Property nro_serie As String
End Class
