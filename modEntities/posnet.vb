Imports MySql.Data.MySqlClient

''' <summary>
''' A card terminal of a branch (sucursal_id) and place (localidad_id), with its batches in lst_Lote
''' and merchant links in lst_TarjetaComercioPosnet; the display properties read through those
''' links.
''' </summary>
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
    Public Shared Function TienePagosTarjeta(posnetId As Integer, conn As MySqlConnection) As Boolean
        ' True when any coupon sits in any batch of this terminal; LIMIT 1 keeps the read to at
        ' most one coupon, so Any only tests whether one came back.
        Return pago_tarjeta.FillList("lote_id IN (SELECT id FROM lote WHERE posnet_id = @p0) LIMIT 1", conn, posnetId).Any()
    End Function

    ''' <summary>Looks in lst_Lote, which also holds the batches opened on screen and not yet saved.</summary>
    Public Function ExisteNroLote(nroLote As String) As Boolean
        ' Shares GetLote's number parsing, so the same text that GetLote cannot match also makes
        ' this return False.
        Return GetLote(nroLote) IsNot Nothing
    End Function

    ''' <summary>The last batch of this terminal with that number (from lst_Lote), or Nothing.</summary>
    Public Function GetLote(nroLote As String) As lote
        ' Val reads the leading number of the text: "12" and "12 A" both match batch 12, while
        ' text with no leading digits becomes 0. FindLast returns the later of two batches with
        ' the same number.
        Return lst_Lote.FindLast(Function(l) l.nro_lote = Val(nroLote))
    End Function

    ''' <summary>A new list, read from the database, of this terminal's batches still open.</summary>
    Public ReadOnly Property LotesAbierto As List(Of lote)
        Get
            ' The query runs on every read, with no connection passed, so callers should keep the
            ' list instead of reading the property in a loop.
            Return lote.FillList("posnet_id = @p0 AND fecha_cierre IS NULL ORDER BY nro_lote", Nothing, id)
        End Get
    End Property

    Public ReadOnly Property v_Nro_Descripcion As String
        Get
            ' For example terminal 7 described "Caja 2" shows as "7 - Caja 2".
            Return nro_posnet & " - " & descripcion
        End Get
    End Property

    Public ReadOnly Property vSucursal As String
        Get
            Return Sucursal.nombre
        End Get
    End Property

    Public ReadOnly Property vLocalidad As String
        Get
            Return Localidad.nombre
        End Get
    End Property

    Public ReadOnly Property vProvincia As String
        Get
            Return Localidad.Provincia.nombre
        End Get
    End Property
End Class
