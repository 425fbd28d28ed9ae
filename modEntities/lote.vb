Imports MySql.Data.MySqlClient

Public Class lote
    Inherits ClsTabla(Of lote)

    Public Property fecha_apertura As Date
    Public Property fecha_cierre As Date
    Public Property nro_lote As Integer
    Public Property posnet_id As Integer
    Public Property usuario_id As Integer

    Private _Posnet As posnet
    Public Property Posnet As posnet
        Get
            Return Cargar(_Posnet, posnet_id)
        End Get
        Set(value As posnet)
            _Posnet = value
            If value IsNot Nothing AndAlso value.id <> 0 Then posnet_id = value.id
        End Set
    End Property

    Private _Usuario As usuario
    Public Property Usuario As usuario
        Get
            Return Cargar(_Usuario, usuario_id)
        End Get
        Set(value As usuario)
            _Usuario = value
            If value IsNot Nothing AndAlso value.id <> 0 Then usuario_id = value.id
        End Set
    End Property

    Private _lst_PagosTarjeta As List(Of pago_tarjeta)
    Public Property lst_PagosTarjeta As List(Of pago_tarjeta)
        Get
            Return CargarLista(_lst_PagosTarjeta, "lote_id")
        End Get
        Set(value As List(Of pago_tarjeta))
            _lst_PagosTarjeta = value
        End Set
    End Property

    Private Const AbiertosEntre As String = "fecha_apertura BETWEEN @p0 AND @p1"

    ''' <summary>Batches opened between desde and hasta on the terminals of the company's branches.</summary>
    Public Shared Function FillListByEmpresa(empresaId As Integer, desde As Date, hasta As Date, conn As MySqlConnection) As List(Of lote)
        Return FillList(AbiertosEntre & " AND posnet_id IN (SELECT p.id FROM posnet p JOIN sucursal s ON s.id = p.sucursal_id WHERE s.empresa_id = @p2) ORDER BY fecha_apertura", conn, desde, hasta, empresaId)
    End Function

    ''' <summary>Batches opened between desde and hasta on the branch's terminals.</summary>
    Public Shared Function FillListBySucursal(sucursalId As Integer, desde As Date, hasta As Date, conn As MySqlConnection) As List(Of lote)
        Return FillList(AbiertosEntre & " AND posnet_id IN (SELECT id FROM posnet WHERE sucursal_id = @p2) ORDER BY fecha_apertura", conn, desde, hasta, sucursalId)
    End Function

    ''' <summary>
    ''' Batches opened between desde and hasta; mostrar "A" keeps the open ones, "C" the closed ones,
    ''' anything else all. With soloCaja, only the batches of the terminals of the cash box's branch.
    ''' posnetId, nroLote and usuarioId narrow the search when given.
    ''' </summary>
    Public Shared Function FillListByFilter(conn As MySqlConnection, posnetId As Object, desde As Date, hasta As Date, nroLote As Object, usuarioId As Object, mostrar As String, cajaId As Integer, soloCaja As Boolean) As List(Of lote)
        Dim condicion As String = AbiertosEntre
        If mostrar = "A" Then condicion &= " AND fecha_cierre IS NULL"
        If mostrar = "C" Then condicion &= " AND fecha_cierre IS NOT NULL"
        If soloCaja Then condicion &= " AND posnet_id IN (SELECT p.id FROM posnet p JOIN caja c ON c.sucursal_id = p.sucursal_id WHERE c.id = @p2)"
        If posnetId IsNot Nothing Then condicion &= " AND posnet_id = @p3"
        If nroLote IsNot Nothing Then condicion &= " AND nro_lote = @p4"
        If usuarioId IsNot Nothing Then condicion &= " AND usuario_id = @p5"
        Return FillList(condicion & " ORDER BY fecha_apertura", conn, desde, hasta, cajaId, posnetId, nroLote, usuarioId)
    End Function

    Public Shared Function FillListIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of lote)
        Return FillListByIds(ids, conn)
    End Function

    ''' <summary>True when every coupon of the batch has been checked.</summary>
    Public ReadOnly Property isControlado As Boolean
        Get
            Return lst_PagosTarjeta.TrueForAll(Function(pt) pt.v_controlado)
        End Get
    End Property

    ''' <summary>The closing date, or "" while the batch is open.</summary>
    Public ReadOnly Property v_Fecha_Cierre As String
        Get
            Return If(fecha_cierre = Date.MinValue, "", fecha_cierre.ToString())
        End Get
    End Property

    Public ReadOnly Property v_Posnet_Nro_Descripcion As String
        Get
            Return Posnet.v_Nro_Descripcion
        End Get
    End Property

    Public ReadOnly Property v_Usuario_AyN As String
        Get
            Return Usuario.v_AyN
        End Get
    End Property

    ''' <summary>The number, or "(Todos)" for the blank batch that heads the lists (nro_lote 0).</summary>
    Public ReadOnly Property v_nroLote As String
        Get
            Return If(nro_lote = 0, "(Todos)", nro_lote.ToString())
        End Get
    End Property

    Public ReadOnly Property v_cantCupones As Integer
        Get
            Return lst_PagosTarjeta.Count
        End Get
    End Property

    Public ReadOnly Property v_Total As Decimal
        Get
            Return lst_PagosTarjeta.Sum(Function(pt) pt.importe)
        End Get
    End Property

    ''' <summary>Names of the cards of the batch's coupons.</summary>
    Public ReadOnly Property v_tarjetas As String
        Get
            Return String.Join(", ", lst_PagosTarjeta.Select(Function(pt) pt.v_TarjetaNombre).Distinct())
        End Get
    End Property
End Class
