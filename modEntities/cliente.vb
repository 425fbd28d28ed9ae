Imports MySql.Data.MySqlClient

Public Class cliente
    Inherits ClsTabla(Of cliente)
    Implements entidad

    Public Property cupo As Decimal
    Public Property entidad_id As Integer
    Public Property nombre As String

    ''' <summary>
    ''' Private, but reachable through the entidad interface. Read-only, so never a column.
    ''' </summary>
    Private ReadOnly Property idEntidad As Integer Implements entidad.id
        Get
            Return id
        End Get
    End Property

    ''' <summary>Apellido y nombre.</summary>
    Public ReadOnly Property AyN As String
        Get
            ' Returns nombre unchanged. Its uppercase start keeps it out of the columns.
            Return nombre
        End Get
    End Property

    ''' <summary>Current-account balance: what the client owes on the accounts of the CTA CTE payment forms.</summary>
    Public ReadOnly Property Saldo As Decimal
        Get
            ' A client with no entidad has no journal lines, so the result is 0 without a query.
            If entidad_id = 0 Then Return 0
            ' Queried on every read. Example: debe 100 and haber 30 on one line, plus haber 20 on
            ' another, gives 50.
            Return libro_diario.FillList("entidad_id = @p0 AND cuenta_id IN (SELECT cuenta_id FROM forma_pago WHERE tipo = 'CTA CTE')", Nothing, entidad_id).Sum(Function(l) l.debe - l.haber)
        End Get
    End Property

    ''' <summary>Payment forms enabled for the client's categories (adicional "cliente_cat=id" of forma_pago).</summary>
    Public ReadOnly Property vLstFormasPagoCategoria As List(Of forma_pago)
        Get
            ' Category ids are turned into text to compare them with the values stored in
            ' adicional.
            Dim categorias = lst_ClienteClienteCat.Select(Function(c) CStr(c.cliente_cat_id)).ToList
            ' A payment form is kept if any of the client's categories matches.
            Return ClsEnumerados.Instancia.Formas_Pago.FindAll(Function(f) categorias.Exists(Function(c) f.hasAdicional("cliente_cat", c)))
        End Get
    End Property

    Private _lst_ClienteClienteCat As List(Of cliente_cliente_cat)
    Public Property lst_ClienteClienteCat As List(Of cliente_cliente_cat)
        Get
            ' Category links whose cliente_id equals this id, loaded once. Empty for an unsaved
            ' client.
            Return CargarLista(_lst_ClienteClienteCat, "cliente_id")
        End Get
        Set(value As List(Of cliente_cliente_cat))
            _lst_ClienteClienteCat = value
        End Set
    End Property
End Class
