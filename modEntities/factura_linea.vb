Imports MySql.Data.MySqlClient

Public Class factura_linea
    Inherits ClsTabla(Of factura_linea)

    Public Property factura_id As Integer
    ''' <summary>Rubro of the article sold, which the combinations of the payment forms refer to.</summary>
    Public Property rubro As String
End Class
