Imports MySql.Data.MySqlClient

Public Class cuenta_digital
    Inherits ClsTabla(Of cuenta_digital)

End Class
