Imports MySql.Data.MySqlClient

Public Class tarjeta_cuenta
    Inherits ClsTabla(Of tarjeta_cuenta)

    Public Property desde As Date
    Public Property formula As String
    Public Property hasta As Date
    Public Property localidad_id As Integer
    Public Property orden As Integer
    Public Property tarjeta_cobro_id As Integer
    Public Property tarjeta_id As Integer
    Public Property tarjeta_percepcion_id As Integer
    Public Property v_descripcion As String

    Private _Localidad As localidad
    Public Property Localidad As localidad
        Get
            Return Cargar(_Localidad, localidad_id)
        End Get
        Set(value As localidad)
            _Localidad = value
            If value IsNot Nothing AndAlso value.id <> 0 Then localidad_id = value.id
        End Set
    End Property

    Private _Tarjeta As tarjeta
    Public Property Tarjeta As tarjeta
        Get
            Return Cargar(_Tarjeta, tarjeta_id)
        End Get
        Set(value As tarjeta)
            _Tarjeta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_id = value.id
        End Set
    End Property

    Private _Tarjeta_Percepcion As tarjeta_percepcion
    Public Property Tarjeta_Percepcion As tarjeta_percepcion
        Get
            Return Cargar(_Tarjeta_Percepcion, tarjeta_percepcion_id)
        End Get
        Set(value As tarjeta_percepcion)
            _Tarjeta_Percepcion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_percepcion_id = value.id
        End Set
    End Property

    Private _lst_TarjetaRestriccion As List(Of tarjeta_restriccion)
    Public Property lst_TarjetaRestriccion As List(Of tarjeta_restriccion)
        Get
            Return CargarLista(_lst_TarjetaRestriccion, "tarjeta_cuenta_id")
        End Get
        Set(value As List(Of tarjeta_restriccion))
            _lst_TarjetaRestriccion = value
        End Set
    End Property

    Public Sub FillBytarjeta_cuenta(id As Integer, conn As MySqlConnection)
        FillBy(id, conn)
    End Sub
End Class
