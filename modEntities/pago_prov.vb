Imports MySql.Data.MySqlClient

Public Class pago_prov
    Inherits ClsTabla(Of pago_prov)

    Public Property forma_pago_id As Integer
    Public Property importe As Decimal
End Class
