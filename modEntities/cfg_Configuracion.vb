Imports MySql.Data.MySqlClient

Public Class cfg_Configuracion
    Inherits ClsTabla(Of cfg_Configuracion)

    Public Property Param_CUPON_EN_CARTERA As Boolean
    Public Property Param_ID_CLIENTE_CONSUMIDOR_FINAL As Integer
End Class
