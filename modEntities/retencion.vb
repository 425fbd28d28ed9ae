Imports MySql.Data.MySqlClient

Public Class retencion
    Inherits ClsTabla(Of retencion)

    Public Property tipo As String
End Class
