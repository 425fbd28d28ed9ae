' Sets up the payment form for four callers: paying an existing invoice, a new sale, editing a
' payment, and a general case with read-only, coupon-only and pay-to-client options. Every
' constructor runs the designer setup and Init, fills the amount box, and stores client and
' payment data on the shared Cls object. Each one gathers the card payments already present into
' lst_pagosTarj, and the two that take a specific payment skip that payment. When no date is
' given, the form date falls back to FechaHoy.
Imports modEntities
Imports modEntidad

Partial Public Class FrmPago
    Inherits Form

    ''' <summary>
    ''' Holds the invoice, payment, client and payment list that the constructors fill and the rest
    ''' of the form reads.
    ''' </summary>
    Protected Cls As New ClsPago


#Region "Campos"

    ''' <summary>
    ''' Card payments of the other payments on the invoice or sale; only entries with
    ''' tarjeta_cobro_id above zero are added.
    ''' </summary>
    Private lst_pagosTarj As New List(Of pago_tarjeta)
    ''' <summary>
    ''' Set only by the soloModificarCupon option.
    ''' </summary>
    Private modifCupon As Boolean = False
    Private PagoAlCliente As Boolean = False

    Private noActualizar As Boolean = True
    ''' <summary>
    ''' Filled from NroCuotas, which defaults to 1; the general constructor never sets it, so it
    ''' stays 0 there.
    ''' </summary>
    Private cuotasCCxDef As Integer = 0
    Private visualizarMensajeCtaCte As Boolean = True
#End Region
    ' Nuevo pago

    Public Property Conciliado As Boolean? = Nothing
    Public Property ComprobanteFormaPago As String = ""


    Public Sub New(ByVal Factura As factura, Optional ByVal Pago As pago = Nothing, Optional ByVal importe As Decimal = 0, Optional ByVal CtaCte As Boolean = True, Optional ByVal NroCuotas As Integer = 1)
        InitializeComponent()
        Cls.Factura = Factura
        With Cls.Factura
            Init()
            PreFactura = .v_isPreFactura
            Cls.Pago = Pago
            txtImporte.Text = importe
            If Not Pago Is Nothing Then
                ' A given payment's peso amount, rounded to 2 decimals, overrides the importe
                ' argument.
                txtImporte.Text = Math.Round(Pago.ImportePesos, 2)
            End If
            Cls.Cliente = .Cliente
            If .v_isPreFactura Then
                ' A pre-invoice has no reconciliation state, so the value stays Nothing instead of
                ' copying the invoice flag.
                Conciliado = Nothing
            Else
                Conciliado = .conciliado
            End If
            Cls.lstPagos = .lst_Pago
            For Each Pag In .lst_Pago
                ' Every payment on the invoice is checked here, including the one passed in as
                ' Pago.
                If Pag.PagoTarjeta.tarjeta_cobro_id > 0 Then lst_pagosTarj.Add(Pag.PagoTarjeta)
            Next

            ' A Date compared with Nothing means the default date, so an unset invoice date falls
            ' back to today.
            If (.fecha <> Nothing) Then
                fecha = .fecha
            Else
                fecha = FechaHoy
            End If
            CuentaCte = CtaCte
            cuotasCCxDef = NroCuotas
        End With

    End Sub

    'Nueva venta
    Public Sub New(ByVal ClsVarSession As ClsVariablesSesion, ByVal PreFc As Boolean, ByVal Importe As Decimal, Optional ByVal lst_Pago As List(Of pago) = Nothing, Optional ByVal fecha As Date = Nothing, Optional ByVal CtaCte As Boolean = True, Optional cliente As cliente = Nothing, Optional ByVal NroCuotas As Integer = 1)
        ' Instancia is assigned through the class name, so it replaces the session for every user
        ' of that shared member, not just this form.
        ClsVariablesSesion.Instancia = ClsVarSession

        InitializeComponent()
        Cls.Cliente = cliente
        Init()
        PreFactura = PreFc
        txtImporte.Text = Importe
        Cls.lstPagos = lst_Pago

        If Not lst_Pago Is Nothing Then
            For Each Pag In lst_Pago
                If Pag.PagoTarjeta.tarjeta_cobro_id > 0 Then lst_pagosTarj.Add(Pag.PagoTarjeta)
            Next
        End If
        If (fecha <> Nothing) Then
            Me.fecha = fecha
        Else
            Me.fecha = FechaHoy
        End If
        CuentaCte = CtaCte
        cuotasCCxDef = NroCuotas
    End Sub

    'Modificar pago
    Public Sub New(ByVal ClsVarSession As ClsVariablesSesion, ByVal PreFc As Boolean, ByVal Importe As Decimal, ByVal Pago As pago,
                   Optional fecha As DateTime = Nothing, Optional ByVal CtaCte As Boolean = True, Optional ByVal NroCuotas As Integer = 1, Optional Cliente As cliente = Nothing)
        ClsVariablesSesion.Instancia = ClsVarSession
        InitializeComponent()
        Cls.Cliente = Cliente
        Init()
        PreFactura = PreFc
        txtImporte.Text = Importe
        If Not Pago Is Nothing Then
            For Each Pag In Pago.Factura.lst_Pago
                ' Reference comparison skips the payment being edited, so its own card entry is
                ' not counted as an existing one.
                If Not Pag Is Pago AndAlso Pag.PagoTarjeta.tarjeta_cobro_id > 0 Then lst_pagosTarj.Add(Pag.PagoTarjeta)
            Next
        End If

        If (fecha <> Nothing) Then
            Me.fecha = fecha
        Else
            Me.fecha = FechaHoy
        End If
        CuentaCte = CtaCte
        Cls.Pago = Pago
        cuotasCCxDef = NroCuotas
    End Sub


    Public Sub New(ByVal ClsVarSession As ClsVariablesSesion, ByRef P As pago,
            Optional ByVal PreFc As Boolean = False, Optional ByVal Importe As Decimal = 0,
            Optional ByVal lst_Pago As List(Of pago) = Nothing, Optional ByVal soloLectura As Boolean = False,
            Optional ByVal soloModificarCupon As Boolean = False, Optional ByVal fecha As DateTime = Nothing,
            Optional ByVal CtaCte As Boolean = True, Optional ByVal cliente As cliente = Nothing, Optional ByVal PagoAlCliente As Boolean = False, Optional ByVal inhabilitarImporte As Boolean? = Nothing)
        ClsVariablesSesion.Instancia = ClsVarSession
        InitializeComponent()
        Cls.Cliente = cliente
        Init()
        PreFactura = PreFc

        Me.Cls.Pago = P
        ' A zero Importe defers to the payment's own amount: Importe 0 with P.importe 150 shows
        ' 150, while Importe 80 shows 80.
        If (Importe = 0 And P.importe <> 0) Then
            txtImporte.Text = P.importe  ''CANTIDAD DE DINERO QUE FALTA PAGAR
        Else
            txtImporte.Text = Importe  ''CANTIDAD DE DINERO QUE FALTA PAGAR
        End If
        Me.Cls.lstPagos = lst_Pago
        If Not lst_Pago Is Nothing Then
            For Each Pag In lst_Pago
                If Not Pag Is P AndAlso Pag.PagoTarjeta.tarjeta_cobro_id > 0 Then lst_pagosTarj.Add(Pag.PagoTarjeta)
            Next
        End If
        If soloLectura Then
            ' Disabling every group and the accept button leaves nothing to edit or confirm.
            GBPago.Enabled = False

            GBCheque.Enabled = False
            GBCuentaCte.Enabled = False
            GBTarjeta.Enabled = False
            GBCuentaDigital.Enabled = False
            GBTranferenciaCruzada.Enabled = False
            btnAceptar.Enabled = False
        End If
        If soloModificarCupon Then
            modifCupon = True
            txtImporte.Enabled = False
            cbxFormaPago.Enabled = False
            ' This assigns the parameter, not the field, so the check below copies True into
            ' Me.inhabilitarImporte.
            inhabilitarImporte = True
        End If
        If (fecha <> Nothing) Then
            Me.fecha = fecha
        Else
            Me.fecha = FechaHoy
        End If
        CuentaCte = CtaCte
        Me.PagoAlCliente = PagoAlCliente
        ' With no explicit value, the amount is locked exactly when the payment goes to the
        ' client.
        If inhabilitarImporte Is Nothing Then
            Me.inhabilitarImporte = PagoAlCliente
        Else
            Me.inhabilitarImporte = inhabilitarImporte.Value
        End If
    End Sub

#Region "Metodos"


    Protected Sub Init()
        ' Turning off automatic columns means the grid shows only columns that are defined
        ' explicitly.
        dgvPlanesFinanciacion.AutoGenerateColumns = False
    End Sub
#End Region


End Class
