Imports MySql.Data.MySqlClient

Public Class movimiento_estado
    Inherits ClsTabla(Of movimiento_estado)

End Class
