Imports MySql.Data.MySqlClient

Public Class moneda
    Inherits ClsTabla(Of moneda)

End Class
