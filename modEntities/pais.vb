Imports MySql.Data.MySqlClient

Public Class pais
    Inherits ClsTabla(Of pais)

End Class
