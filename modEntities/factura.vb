Imports MySql.Data.MySqlClient

Public Class factura
    Inherits ClsTabla(Of factura)

    Public Property cliente_id As Integer
    Public Property conciliado As Boolean
    Public Property fecha As Date
    Public Property nro_factura As String
    ''' <summary>FACTURA, NOTA DE DEBITO, PREFACTURA...</summary>
    Public Property tipo_comprobante As String

    Public ReadOnly Property v_isPreFactura As Boolean
        Get
            ' The comparison is exact and case-sensitive, so only the text PREFACTURA counts and
            ' "Prefactura" gives False.
            Return tipo_comprobante = "PREFACTURA"
        End Get
    End Property

    Private _Cliente As cliente
    Public Property Cliente As cliente
        Get
            ' The getter passes the held object and cliente_id to Cargar to get the client.
            Return Cargar(_Cliente, cliente_id)
        End Get
        Set(value As cliente)
            _Cliente = value
            ' cliente_id follows only a non-null client with a nonzero id; assigning Nothing or an
            ' unsaved client leaves the stored id as it was.
            If value IsNot Nothing AndAlso value.id <> 0 Then cliente_id = value.id
        End Set
    End Property

    Private _lst_FacturaLinea As List(Of factura_linea)
    Public Property lst_FacturaLinea As List(Of factura_linea)
        Get
            ' Lines are got through CargarLista from the held list, using the factura_id column of
            ' the line table.
            Return CargarLista(_lst_FacturaLinea, "factura_id")
        End Get
        Set(value As List(Of factura_linea))
            _lst_FacturaLinea = value
        End Set
    End Property

    Private _lst_Pago As List(Of pago)
    Public Property lst_Pago As List(Of pago)
        Get
            ' Payments are found the same way, by their factura_id column.
            Return CargarLista(_lst_Pago, "factura_id")
        End Get
        Set(value As List(Of pago))
            _lst_Pago = value
        End Set
    End Property
End Class
