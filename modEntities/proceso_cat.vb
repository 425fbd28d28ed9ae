Imports MySql.Data.MySqlClient

Public Class proceso_cat
    Inherits ClsTabla(Of proceso_cat)

End Class
