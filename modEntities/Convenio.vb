Imports MySql.Data.MySqlClient

Public Class Convenio
    Inherits ClsTabla(Of Convenio)

    Public Property entidad_id As Integer
    Public Property npCombinable As Boolean
    Public Property tipo_comprobante As String
End Class
