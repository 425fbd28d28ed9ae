Imports MySql.Data.MySqlClient

''' <summary>
''' A category of proceso, matched by its descripcion text.
''' </summary>
Public Class proceso_cat
    Inherits ClsTabla(Of proceso_cat)

    Public Property descripcion As String
End Class
