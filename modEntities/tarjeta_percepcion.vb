Imports MySql.Data.MySqlClient

Public Class tarjeta_percepcion
    Inherits ClsTabla(Of tarjeta_percepcion)

    Public Property centro_costo_id As Integer
    Public Property cuenta_id As Integer
    Public Property descripcion As String
    Public Property fx_name As String
    Public Property tipo As String
    Public Property v_seleccionado As Boolean

    ''' <summary>
    ''' Cached related cuenta. The getter passes it with cuenta_id to Cargar. The setter updates
    ''' cuenta_id only when the new cuenta has a nonzero id, so assigning Nothing or an unsaved
    ''' cuenta leaves cuenta_id as it was.
    ''' </summary>
    Private _Cuenta As cuenta
    Public Property Cuenta As cuenta
        Get
            Return Cargar(_Cuenta, cuenta_id)
        End Get
        Set(value As cuenta)
            _Cuenta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then cuenta_id = value.id
        End Set
    End Property

    ''' <summary>
    ''' Loaded through CargarLista with tarjeta_percepcion_id as the key column on the
    ''' tarjeta_liquidacion_gastos side, then kept in this field.
    ''' </summary>
    Private _lst_TarjetaLiquidacionGastos As List(Of tarjeta_liquidacion_gastos)
    Public Property lst_TarjetaLiquidacionGastos As List(Of tarjeta_liquidacion_gastos)
        Get
            Return CargarLista(_lst_TarjetaLiquidacionGastos, "tarjeta_percepcion_id")
        End Get
        Set(value As List(Of tarjeta_liquidacion_gastos))
            _lst_TarjetaLiquidacionGastos = value
        End Set
    End Property

    Private _Centro_costo As centro_costo
    ''' <summary>centro_costo_id holds the cost centre's entidad_id, as FrmPercepciones stores it.</summary>
    Public ReadOnly Property vCentroCosto As String
        Get
            ' Queries again only when nothing is cached or centro_costo_id has changed. When no
            ' centro_costo matches, a new centro_costo is cached and nombre is read from it.
            If _Centro_costo Is Nothing OrElse _Centro_costo.entidad_id <> centro_costo_id Then
                _Centro_costo = If(centro_costo.FillList("entidad_id = @p0", Nothing, centro_costo_id).FirstOrDefault(), New centro_costo)
            End If
            Return _Centro_costo.nombre
        End Get
    End Property
End Class
