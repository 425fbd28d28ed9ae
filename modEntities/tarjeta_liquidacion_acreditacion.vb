Imports MySql.Data.MySqlClient

''' <summary>
''' A credit added to a settlement, typed by ingreso_tipo; tarjeta_liquidacion.v_TotalAcreditaciones
''' adds each importe to the net.
''' </summary>
Public Class tarjeta_liquidacion_acreditacion
    Inherits ClsTabla(Of tarjeta_liquidacion_acreditacion)

    Public Property importe As Decimal
    Public Property ingreso_tipo_id As Integer
    Public Property tarjeta_liquidacion_id As Integer

    Private _Ingreso_tipo As ingreso_tipo
    ''' <summary>
    ''' The setter copies ingreso_tipo_id only from a type with a nonzero id.
    ''' </summary>
    Public Property Ingreso_tipo As ingreso_tipo
        Get
            Return Cargar(_Ingreso_tipo, ingreso_tipo_id)
        End Get
        Set(value As ingreso_tipo)
            _Ingreso_tipo = value
            If value IsNot Nothing AndAlso value.id <> 0 Then ingreso_tipo_id = value.id
        End Set
    End Property
End Class
