Imports MySql.Data.MySqlClient

Public Class log
    Inherits ClsTabla(Of log)

End Class
