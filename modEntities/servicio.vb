Imports MySql.Data.MySqlClient

''' <summary>
''' A service row with its description, type, applicability and a cuenta_id.
''' </summary>
Public Class servicio
    Inherits ClsTabla(Of servicio)

    Public Property aplicable As String
    Public Property cuenta_id As Integer
    Public Property descripcion As String
    Public Property tipo As String
End Class
