Imports MySql.Data.MySqlClient

''' <summary>
''' Holds two process ids only, with no loader declared for either.
''' </summary>
Public Class transferencia
    Inherits ClsTabla(Of transferencia)

    Public Property proceso_id As Integer
    Public Property proceso_recibido_id As Integer
End Class
