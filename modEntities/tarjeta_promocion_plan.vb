Imports MySql.Data.MySqlClient

''' <summary>
''' Links a promotion to a tarjeta_cobro; FillListByTarjeta reaches a card's promotions through
''' tarjeta_cobro.tarjeta_id on these rows.
''' </summary>
Public Class tarjeta_promocion_plan
    Inherits ClsTabla(Of tarjeta_promocion_plan)

    Public Property predeterminada As Boolean
    Public Property sin_percepcion As Boolean
    Public Property tarjeta_cobro_id As Integer
    Public Property tarjeta_promocion_id As Integer

    ''' <summary>
    ''' Loaded through Cargar from tarjeta_cobro_id. The setter keeps that id unless the assigned
    ''' object is Nothing or has id 0, the same rule Tarjeta_promocion follows below.
    ''' </summary>
    Private _Tarjeta_cobro As tarjeta_cobro
    Public Property Tarjeta_cobro As tarjeta_cobro
        Get
            Return Cargar(_Tarjeta_cobro, tarjeta_cobro_id)
        End Get
        Set(value As tarjeta_cobro)
            _Tarjeta_cobro = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_cobro_id = value.id
        End Set
    End Property

    Private _Tarjeta_promocion As tarjeta_promocion
    Public Property Tarjeta_promocion As tarjeta_promocion
        Get
            Return Cargar(_Tarjeta_promocion, tarjeta_promocion_id)
        End Get
        Set(value As tarjeta_promocion)
            _Tarjeta_promocion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_promocion_id = value.id
        End Set
    End Property
End Class
