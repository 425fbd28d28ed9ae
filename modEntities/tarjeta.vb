Imports MySql.Data.MySqlClient

''' <summary>
''' A card, with its ledger account, an optional parent card, its child cards and the lists of its
''' plans, merchants, bank links and formulas; the v_ members build text and values for the screens.
''' </summary>
Public Class tarjeta
    Inherits ClsTabla(Of tarjeta)

    Public Property activo As Boolean
    Public Property cuenta_id As Integer
    Public Property cuit As String
    Public Property nombre As String
    Public Property padre_id As Integer
    Public Property tipo As String

    Private _Cuenta As cuenta
    ''' <summary>
    ''' The getter hands Cargar the cached field and cuenta_id. The setter copies the key only from
    ''' a non-null account with a nonzero id, so assigning Nothing or an unsaved account (id 0)
    ''' caches it but leaves the old cuenta_id in place.
    ''' </summary>
    Public Property Cuenta As cuenta
        Get
            Return Cargar(_Cuenta, cuenta_id)
        End Get
        Set(value As cuenta)
            _Cuenta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then cuenta_id = value.id
        End Set
    End Property

    Private _Padre As tarjeta
    ''' <summary>
    ''' Same pattern as Cuenta, on padre_id.
    ''' </summary>
    Public Property Padre As tarjeta
        Get
            Return Cargar(_Padre, padre_id)
        End Get
        Set(value As tarjeta)
            _Padre = value
            If value IsNot Nothing AndAlso value.id <> 0 Then padre_id = value.id
        End Set
    End Property

    Private _lst_Tarjeta As List(Of tarjeta)
    ''' <summary>
    ''' The other direction of Padre: CargarLista is given the column padre_id, which holds the
    ''' parent's id on the child cards.
    ''' </summary>
    Public Property lst_Tarjeta As List(Of tarjeta)
        Get
            Return CargarLista(_lst_Tarjeta, "padre_id")
        End Get
        Set(value As List(Of tarjeta))
            _lst_Tarjeta = value
        End Set
    End Property

    Private _lst_TarjetaBanco As List(Of tarjeta_banco)
    ''' <summary>The banks linked to the card; a link removed keeps its row with a baja date and is left out.</summary>
    Public Property lst_TarjetaBanco As List(Of tarjeta_banco)
        Get
            ' Read once and cached: later reads return the same list until the setter replaces it.
            ' An unsaved card (id 0) gets an empty list without a query, because no row can point
            ' to it yet.
            If _lst_TarjetaBanco Is Nothing Then
                _lst_TarjetaBanco = If(id = 0, New List(Of tarjeta_banco), tarjeta_banco.FillList("tarjeta_id = @p0 AND baja IS NULL", Nothing, id))
            End If
            Return _lst_TarjetaBanco
        End Get
        Set(value As List(Of tarjeta_banco))
            _lst_TarjetaBanco = value
        End Set
    End Property

    Private _lst_TarjetaCobro As List(Of tarjeta_cobro)
    Public Property lst_TarjetaCobro As List(Of tarjeta_cobro)
        Get
            Return CargarLista(_lst_TarjetaCobro, "tarjeta_id")
        End Get
        Set(value As List(Of tarjeta_cobro))
            _lst_TarjetaCobro = value
        End Set
    End Property

    Private _lst_TarjetaComercio As List(Of tarjeta_comercio)
    Public Property lst_TarjetaComercio As List(Of tarjeta_comercio)
        Get
            Return CargarLista(_lst_TarjetaComercio, "tarjeta_id")
        End Get
        Set(value As List(Of tarjeta_comercio))
            _lst_TarjetaComercio = value
        End Set
    End Property

    Private _lst_TarjetaCuenta As List(Of tarjeta_cuenta)
    Public Property lst_TarjetaCuenta As List(Of tarjeta_cuenta)
        Get
            Return CargarLista(_lst_TarjetaCuenta, "tarjeta_id")
        End Get
        Set(value As List(Of tarjeta_cuenta))
            _lst_TarjetaCuenta = value
        End Set
    End Property

    ''' <summary>The description of the card's ledger account (FrmTarjeta's "Cuenta" column).</summary>
    Public ReadOnly Property cuenta_descripcion As String
        Get
            Return Cuenta.descripcion
        End Get
    End Property

    ''' <summary>
    ''' Bank names joined with ", ", skipping links whose EstadoFila is "D"; banks A and B give "A,
    ''' B", and no links give an empty string.
    ''' </summary>
    Public ReadOnly Property v_bancos As String
        Get
            Return String.Join(", ", lst_TarjetaBanco.Where(Function(tb) tb.EstadoFila <> "D").Select(Function(tb) tb.Banco.nombre))
        End Get
    End Property

    Public ReadOnly Property v_nrosComercio As String
        Get
            Return String.Join(", ", lst_TarjetaComercio.Select(Function(tc) tc.nro_comercio))
        End Get
    End Property

    ''' <summary>The account where the card deposits for the session's company: that of its first merchant with an account of the company.</summary>
    Public ReadOnly Property v_CuentaBancaria_Empresa As banco_sucursal_cuenta
        Get
            ' AndAlso skips BancoSucursalCuenta for merchants whose account id is 0; Find takes
            ' the first match in list order, so of two merchants with accounts of the company the
            ' earlier one wins.
            Dim tc = lst_TarjetaComercio.Find(Function(c) c.banco_sucursal_cuenta_id <> 0 AndAlso c.BancoSucursalCuenta.empresa_id = ClsVariablesSesion.Instancia.Empresa.id)
            ' Returns an empty account instead of Nothing when no merchant matches, so callers can
            ' read its members directly.
            Return If(tc Is Nothing, New banco_sucursal_cuenta, tc.BancoSucursalCuenta)
        End Get
    End Property
End Class
