Imports MySql.Data.MySqlClient

Public Class gasto_tipo
    Inherits ClsTabla(Of gasto_tipo)

    ''' <summary>
    ''' Plain ids only: no property here loads the rows they refer to.
    ''' </summary>
    Public Property centro_costo_id As Integer
    Public Property cuenta_id As Integer
    Public Property descripcion As String
    Public Property pertenece As String
End Class
