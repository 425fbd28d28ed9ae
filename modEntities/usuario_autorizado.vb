Imports MySql.Data.MySqlClient

Public Class usuario_autorizado
    Inherits ClsTabla(Of usuario_autorizado)

End Class
