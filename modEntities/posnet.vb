Imports MySql.Data.MySqlClient

Public Class posnet
    Inherits ClsTabla(Of posnet)

    Public Property baja As Boolean
    Public Property descripcion As String
    Public Property localidad_id As Integer
    Public Property nro_posnet As Integer
    Public Property sucursal_id As Integer
    Public Property tarjeta_id As Integer
    Public Property v_seleccionado As Boolean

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

    Private _Sucursal As sucursal
    Public Property Sucursal As sucursal
        Get
            Return Cargar(_Sucursal, sucursal_id)
        End Get
        Set(value As sucursal)
            _Sucursal = value
            If value IsNot Nothing AndAlso value.id <> 0 Then sucursal_id = value.id
        End Set
    End Property

    Private _lst_Lote As List(Of lote)
    Public Property lst_Lote As List(Of lote)
        Get
            Return CargarLista(_lst_Lote, "posnet_id")
        End Get
        Set(value As List(Of lote))
            _lst_Lote = value
        End Set
    End Property

    Private _lst_TarjetaComercioPosnet As List(Of tarjeta_comercio_posnet)
    Public Property lst_TarjetaComercioPosnet As List(Of tarjeta_comercio_posnet)
        Get
            Return CargarLista(_lst_TarjetaComercioPosnet, "posnet_id")
        End Get
        Set(value As List(Of tarjeta_comercio_posnet))
            _lst_TarjetaComercioPosnet = value
        End Set
    End Property

    Public Sub FillByposnet(id As Integer, conn As MySqlConnection)
        FillBy(id, conn)
    End Sub
End Class
