Imports MySql.Data.MySqlClient

Public Class caja
    Inherits ClsTabla(Of caja)

End Class
