Imports MySql.Data.MySqlClient

Public Class ingreso_tipo
    Inherits ClsTabla(Of ingreso_tipo)

    ''' <summary>
    ''' Plain ids only: no property here loads the rows they point to.
    ''' </summary>
    Public Property centro_costo_id As Integer
    Public Property cuenta_id As Integer
    Public Property descripcion As String
End Class
