Imports MySql.Data.MySqlClient

''' <summary>
''' A province, with its name and pais_id.
''' </summary>
Public Class provincia
    Inherits ClsTabla(Of provincia)

    Public Property nombre As String
    Public Property pais_id As Integer
End Class
