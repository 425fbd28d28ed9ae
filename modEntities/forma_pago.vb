Imports MySql.Data.MySqlClient

Public Class forma_pago
    Inherits ClsTabla(Of forma_pago)

    Public Property aplicable As String
    Public Property cuenta_id As Integer
    Public Property moneda_id As Integer
    Public Property nombre As String
    Public Property npCombinable As Boolean
    Public Property operacion_conciliada As String
    Public Property orden As Integer
    Public Property tipo As String
    ''' <summary>Extra settings (see dbCOLUMNS): comprobante, vuelto, excluir_consumidor_final, tarjeta_tipo, cliente_cat.</summary>
    Public Property adicional As String

    ''' <summary>True when the adicional nombre holds valor (one of its values, ignoring case).</summary>
    Public Function hasAdicional(nombre As String, valor As Object) As Boolean
        ' The valor is turned into text with CStr, so passing 1 looks for "1". Each value that
        ' dbCOLUMNS.Adicionales returns for the nombre is compared ordinally, ignoring case, and
        ' any match gives True.
        Return dbCOLUMNS.Adicionales(adicional, nombre).Exists(Function(v) v.Equals(CStr(valor), StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>The form can be used to give change (vuelto).</summary>
    Public ReadOnly Property vAdicVuelto As Boolean
        Get
            ' True when the vuelto setting in adicional lists the value 1.
            Return hasAdicional("vuelto", 1)
        End Get
    End Property

    ''' <summary>The form is not offered to the final-consumer client.</summary>
    Public ReadOnly Property vExcluirConsumidorFinal As Boolean
        Get
            ' Same check as vAdicVuelto, on excluir_consumidor_final.
            Return hasAdicional("excluir_consumidor_final", 1)
        End Get
    End Property

    ''' <summary>The card type (tarjeta.tipo) the form accepts; empty for any.</summary>
    Public ReadOnly Property vTarjetaTipo As String
        Get
            ' Takes the first tarjeta_tipo value; when there is none, FirstOrDefault gives Nothing
            ' and If turns it into "".
            Return If(dbCOLUMNS.Adicionales(adicional, "tarjeta_tipo").FirstOrDefault(), "")
        End Get
    End Property

    Public ReadOnly Property vNombreCombinacion As String
        Get
            ' For example, nombre "Cheque" with npCombinable False gives "Cheque (no combinable)";
            ' a combinable form keeps its bare name.
            Return nombre & If(npCombinable, "", " (no combinable)")
        End Get
    End Property

    Private _Cuenta As cuenta
    Public Property Cuenta As cuenta
        Get
            ' The getter hands the held account and cuenta_id to Cargar; the setter keeps
            ' cuenta_id in step only for a non-null account with a nonzero id.
            Return Cargar(_Cuenta, cuenta_id)
        End Get
        Set(value As cuenta)
            _Cuenta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then cuenta_id = value.id
        End Set
    End Property

    Private _Moneda As moneda
    Public Property Moneda As moneda
        Get
            Return Cargar(_Moneda, moneda_id)
        End Get
        Set(value As moneda)
            _Moneda = value
            ' As with Cuenta, moneda_id changes only for a non-null currency whose id is not 0.
            If value IsNot Nothing AndAlso value.id <> 0 Then moneda_id = value.id
        End Set
    End Property

    Private _lst_forma_pago_sucursal As List(Of forma_pago_sucursal)
    Public Property lst_forma_pago_sucursal As List(Of forma_pago_sucursal)
        Get
            ' Branch rows are found through CargarLista by their forma_pago_id column.
            Return CargarLista(_lst_forma_pago_sucursal, "forma_pago_id")
        End Get
        Set(value As List(Of forma_pago_sucursal))
            _lst_forma_pago_sucursal = value
        End Set
    End Property
End Class
