Imports MySql.Data.MySqlClient

Public Class proveedor
    Inherits ClsTabla(Of proveedor)

End Class
