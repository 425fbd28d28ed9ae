Imports System.Data.SqlClient
Imports modEntities.EnumTipoPago
Imports modEntidad.ClsCliente
Imports modEntidad.ClsProveedor
Partial Public Class FrmPago
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    ' lst_pagosTarj, cuotasCCxDef, Conciliado and ComprobanteFormaPago are declared once, in FrmPago.Constructores.vb.
#End Region
#Region "constructores"

    ''' <summary>
    ''' This constructor sets neither the amount nor the vuelto flag.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Init()
    End Sub

    Public Sub New(ClsVarSession As modEntities.ClsVariablesSesion, Importe As Decimal, Vuelto As Boolean)
        ' The shared session instance is set before InitializeComponent and Init so that any code
        ' they run reads this session. It replaces the instance for every other user of
        ' ClsVariablesSesion.Instancia as well.
        modEntities.ClsVariablesSesion.Instancia = ClsVarSession

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Init()
        ' The Decimal is converted to text using the current culture's number format. Setting Text
        ' raises TextChanged for any handler bound to txtImporte.
        Me.txtImporte.Text = Importe
        Me.Cls.Pago.vuelto = Vuelto
        ' Nothing for a DateTime is its default value, so a date already set during Init is kept.
        ' Otherwise today's date from ClsMain is used.
        If fecha <> Nothing Then
            Me.fecha = fecha
        Else
            Me.fecha = modEntities.ClsMain.FechaHoy
        End If

        ' Only this constructor sets CuentaCte. The parameterless one leaves it False and does not
        ' touch fecha or the session.
        Me.CuentaCte = True
    End Sub
#End Region
End Class
