Imports MySql.Data.MySqlClient

''' <summary>
''' Row of centro_costo, linked to an entidad by entidad_id.
''' </summary>
Public Class centro_costo
    Inherits ClsTabla(Of centro_costo)

    Public Property entidad_id As Integer
    Public Property nombre As String
End Class
