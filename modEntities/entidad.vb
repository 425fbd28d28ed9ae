Imports MySql.Data.MySqlClient

Public Class entidad
    Inherits ClsTabla(Of entidad)

End Class
