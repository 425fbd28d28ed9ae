Imports MySql.Data.MySqlClient

''' <summary>
''' Link row between a cliente and a category id; cliente loads these by cliente_id.
''' </summary>
Public Class cliente_cliente_cat
    Inherits ClsTabla(Of cliente_cliente_cat)

    Public Property cliente_id As Integer
    Public Property cliente_cat_id As Integer
End Class
