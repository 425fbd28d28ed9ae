Imports MySql.Data.MySqlClient

Public Class caracteristica
    Inherits ClsTabla(Of caracteristica)

    Public Property tipo As String
End Class
