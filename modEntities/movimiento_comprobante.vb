Imports MySql.Data.MySqlClient

Public Class movimiento_comprobante
    Inherits ClsTabla(Of movimiento_comprobante)

    ''' <summary>
    ''' The ids are stored as plain integers; no property here loads the rows they refer to.
    ''' </summary>
    Public Property fechahora As Date
    Public Property movimiento_estado_id As Integer
    Public Property pago_tarjeta_id As Integer
    Public Property proceso_id As Integer
    Public Property sucursal_id As Integer
    Public Property usuario_id As Integer
End Class
