Imports MySql.Data.MySqlClient

Public Class caja_operacion
    Inherits ClsTabla(Of caja_operacion)

    Public Property caja_id As Integer
End Class
