' Drives the card settlement screen, where coupons are moved from the available list into a
' settlement, with its expenses and payments, for the chosen card and date range. Each grid is
' bound through its own BindingSource, and the sources read lists owned by the shared ClsTarjeta
' instance in Cls. Limpiar replaces that instance, so every source is pointed at the new lists.
' Coupon selection goes through Cls, and the grids are then rebuilt from its lists.
Imports modEntities
Imports modPermisos
Imports Telerik.Reporting.Processing
Imports modFunciones
Imports modReportes
Imports modEstilos
Imports modEntidad

Imports modCuentas

Partial Public Class FrmConciliacionTarjetas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds all settlement state; Limpiar swaps in a new instance, so anything bound to the old
    ''' one must be rebound.
    ''' </summary>
    Dim Cls As New ClsTarjeta
    Dim bgsDisponibles As New BindingSource
    Dim bgsALiquidar As New BindingSource
    Dim bgsGastos As New BindingSource
    Dim bgsResumenLote As New BindingSource
    Dim bgsPagos As New BindingSource
    ''' <summary>
    ''' Load only records the failure; the form is closed in Shown, after it has been displayed.
    ''' </summary>
    Dim cerrarPantalla As Boolean = False
    Dim total As Decimal = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal clsVarSes As modEntities.ClsVariablesSesion)
        ' Set before InitializeComponent so that Load already sees this session's user and style.
        ClsVariablesSesion.Instancia = clsVarSes
        InitializeComponent()
    End Sub
    Private Sub FrmConciliacionTarjetasLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        ' If the user's cash box is not valid, the rest of the setup is skipped.
        If Not ClsVariablesSesion.Instancia.Usuario.CajaValida() Then
            cerrarPantalla = True
            Exit Sub
        End If
        dgvAConciliar.AutoGenerateColumns = False
        dgvNoConciliados.AutoGenerateColumns = False
        dgvResumenLote.AutoGenerateColumns = False
        dgvGastos.AutoGenerateColumns = False
        dgvPagos.AutoGenerateColumns = False

        dtpFechaDesde.Value = Cls.FirstDay()
        dtpFechaHasta.Value = Cls.LastDay()

        ' The lists go in first: Mono maps a grid's columns only when the grid's DataSource is set.
        bgsGastos.DataSource = Cls.getGastosLiquidacion()
        bgsPagos.DataSource = Cls.TarjetaLiquidacion.lstPago

        dgvNoConciliados.DataSource = bgsDisponibles
        dgvAConciliar.DataSource = bgsALiquidar
        dgvGastos.DataSource = bgsGastos
        dgvResumenLote.DataSource = bgsResumenLote
        dgvPagos.DataSource = bgsPagos
        ' Mono raises DataBindingComplete only when a grid's DataSource is set, not when its list changes.
        AddHandler bgsGastos.ListChanged, Sub() CalcularTotales()

        With cbxTarjeta
            .DisplayMember = "nombre"
            .ValueMember = "id"
            .DataSource = ClsEnumerados.Instancia.lst_tarjeta
        End With
        dtpFechaLiq.Value = ClsMain.FechaHoy
        rbtCheque.Checked = False
        ' Called directly because setting Checked to its current value raises no CheckedChanged,
        ' so the dependent controls would keep their designer state.
        rbtCheque_CheckedChanged(rbtCheque, Nothing)
        ' The default is "NO"; any stored value other than exactly "NO" keeps the cash option
        ' visible.
        Dim val As String = parametro.GetValor("TARJETA_LIQUIDACION_EFECTIVO", "NO", "Especifica si en las liquidaciones de tarjeta puede recibir efectivo.")
        If val = "NO" Then
            rbtEfectivo.Visible = False
        End If
    End Sub
    Private Sub FrmConciliacionTarjetas_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If cerrarPantalla Then
            Me.Close()
        End If
    End Sub
    Private Sub Limpiar()

        rbtCheque.Text = "Cheque"
        rbtCuentaBancaria.Checked = True
        Cls = New ClsTarjeta
        total = 0
        ' The new settlement takes whatever date the settlement picker currently shows.
        Cls.TarjetaLiquidacion.fecha = dtpFechaLiq.Value
        txtNroLiq.Text = ""
        bgsALiquidar.DataSource = Nothing
        bgsDisponibles.DataSource = Nothing
        bgsALiquidar.ResetBindings(False)
        bgsDisponibles.ResetBindings(False)
        bgsGastos.DataSource = Cls.getGastosLiquidacion()
        bgsGastos.ResetBindings(False)

        bgsPagos.DataSource = Cls.TarjetaLiquidacion.lstPago
        bgsPagos.ResetBindings(False)
        ' Reruns the card selection logic against the new Cls so the data tied to the card is
        ' refilled.
        Me.cbxTarjeta_SelectedIndexChanged(Nothing, Nothing)


    End Sub


    Private Sub PintarCuponesALiquidar()
        Cls.PintarGrilla(dgvAConciliar)
    End Sub


    Private Sub btnAgregarCuponesClick(sender As Object, e As EventArgs) Handles btnAgregarCupones.Click
        ' The current row must come before the grid's last row: with 5 rows, a current cell on row
        ' index 4 adds nothing.
        If Me.dgvNoConciliados.CurrentRow IsNot Nothing AndAlso dgvNoConciliados.CurrentCell.RowIndex < dgvNoConciliados.RowCount - 1 Then
            Try
                For Each dgv As DataGridViewRow In dgvNoConciliados.SelectedRows
                    ' The date cell holds the coupon's Date, as CuponesSource fills it.
                    Cls.AddCuponALiquidar(Cls.lstCuponesDisponibles.Find(Function(item) item.id = dgv.Cells(Me.colDisponiblesId.Name).Value And item.fecha = CDate(dgv.Cells(Me.fecha.Name).Value)))
                Next
                ' The lot handler runs first, then the to-settle grid is rebuilt from
                ' lstCuponesALiquidar.
                cbxLote_SelectedIndexChanged(Nothing, Nothing)
                bgsALiquidar.DataSource = Cls.CuponesSource(Cls.lstCuponesALiquidar, Me.dgvAConciliar)
                Me.ActualizarGrillas(True)
            Catch ex As Exception
                ' Coupons added before the failure remain in the settlement list.
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

End Class
