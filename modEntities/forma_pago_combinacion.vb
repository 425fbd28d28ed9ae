Imports MySql.Data.MySqlClient

Public Class forma_pago_combinacion
    Inherits ClsTabla(Of forma_pago_combinacion)

    Public Property planes_financiacion_id As Integer
    Public Property tarjeta_promocion_id As Integer
End Class
