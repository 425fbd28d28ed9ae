Imports MySql.Data.MySqlClient

''' <summary>
''' A receipt, kept here only for its number.
''' </summary>
Public Class recibo
    Inherits ClsTabla(Of recibo)

    Public Property nro_recibo As String
End Class
