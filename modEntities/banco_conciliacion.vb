Imports MySql.Data.MySqlClient

''' <summary>
''' Row of banco_conciliacion; libro_diario_id is its only column besides id.
''' </summary>
Public Class banco_conciliacion
    Inherits ClsTabla(Of banco_conciliacion)

    Public Property libro_diario_id As Integer
End Class
