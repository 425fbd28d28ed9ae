' Adapts the base payment form to paying a card settlement. One constructor takes a total and the
' settlement's payment list, and the other takes an existing payment and its amount. Both attach
' the settlement to Cls, label the payment "LIQUIDACION TARJETA" and set Conciliado to True.
Imports modEntities

Public Class FrmPagoLiquidacion
    Inherits FrmPago

    Public Sub New(total As Decimal, TarjetaLiquidacion As tarjeta_liquidacion)
        MyBase.New(ClsVariablesSesion.Instancia, False, total, TarjetaLiquidacion.lstPago, Date.MinValue, True, Nothing, 1)
        InitializeComponent()
        Cls.TarjetaLiquidacion = TarjetaLiquidacion
        Me.ComprobanteFormaPago = "LIQUIDACION TARJETA"

        Me.Conciliado = True

    End Sub

    Public Sub New(Pago As pago, TarjetaLiquidacion As tarjeta_liquidacion)
        MyBase.New(ClsVariablesSesion.Instancia, False, Pago.importe, Pago, Date.MinValue, True, 1, Nothing)
        InitializeComponent()
        ' The base receives a single Pago here, so the settlement's full payment list is assigned
        ' separately.
        Cls.lstPagos = TarjetaLiquidacion.lstPago
        Cls.TarjetaLiquidacion = TarjetaLiquidacion
        Me.ComprobanteFormaPago = "LIQUIDACION TARJETA"

        Me.Conciliado = True
    End Sub

    Private Sub FrmPagoLiquidacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'CARGAR COMBO CUENTAS
        Dim ctabanco_id = Cls.TarjetaLiquidacion.TarjetaComercio.banco_sucursal_cuenta_id
        ' Narrows the existing combo items to the account whose id matches the settlement
        ' merchant's account. If none matches, the list is empty.
        Me.cbxCuentaDestino.DataSource = CType(Me.cbxCuentaDestino.DataSource, IList).Cast(Of Object).Select(Function(bsc As banco_sucursal_cuenta) bsc).Where(Function(bsc) bsc.id = ctabanco_id).ToList

        Me.txtTitularCuenta.Text = Cls.TarjetaLiquidacion.Tarjeta.nombre

    End Sub

End Class
