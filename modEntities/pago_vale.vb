Imports MySql.Data.MySqlClient

''' <summary>
''' A payment by voucher under a Convenio in a number of cuotas, with its instalment rows in
''' lstPagoValeLinea.
''' </summary>
Public Class pago_vale
    Inherits ClsTabla(Of pago_vale)

    Public Property convenio_id As Integer
    Public Property cuotas As Integer
    Public Property entidad_id As Integer
    Public Property pago_id As Integer

    Private _Convenio As Convenio
    Public Property Convenio As Convenio
        Get
            Return Cargar(_Convenio, convenio_id)
        End Get
        Set(value As Convenio)
            _Convenio = value
            If value IsNot Nothing AndAlso value.id <> 0 Then convenio_id = value.id
        End Set
    End Property

    Private _Pago As pago
    Public Property Pago As pago
        Get
            Return Cargar(_Pago, pago_id)
        End Get
        Set(value As pago)
            _Pago = value
            If value IsNot Nothing AndAlso value.id <> 0 Then pago_id = value.id
        End Set
    End Property

    Private _lstPagoValeLinea As List(Of pago_vale_linea)
    Public Property lstPagoValeLinea As List(Of pago_vale_linea)
        Get
            ' The rows are those whose pago_vale_id matches this voucher; assigning a list
            ' replaces what the getter hands back through CargarLista.
            Return CargarLista(_lstPagoValeLinea, "pago_vale_id")
        End Get
        Set(value As List(Of pago_vale_linea))
            _lstPagoValeLinea = value
        End Set
    End Property
End Class
