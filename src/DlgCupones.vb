' A dialog that lets the user pick one or more card payment coupons (pago_tarjeta) within a date
' range. The constructors store the filter flags in fields. Load applies the style, sets the
' default range, adjusts column visibility and runs a first search. Each search asks ClsTarjeta
' for the available coupons, keeps those matching the selected posnet and binds them through a
' BindingSource. Accepting closes the dialog with DialogResult OK and puts the choice in Tag: a
' single pago_tarjeta for one selected row, or a List(Of pago_tarjeta) for several, so callers
' must check its type.
Imports modEntities
Imports modEstilos
Imports modRecursos

Public Class DlgCupones
    Private clsTarj As New ClsTarjeta
    Private bgsCupones As New BindingSource
    ''' <summary>
    ''' When True, a search needs a valid cash box for the user, and the flag is also passed to the
    ''' coupon search.
    ''' </summary>
    Private enCartera As Boolean = False

    Private soloNoConciliados As Boolean = False
    Private soloControlados As Boolean = False
    ''' <summary>
    ''' The first constructor never sets this, so it stays False there and coupons that are not
    ''' controlled are blocked; the second constructor defaults it to True.
    ''' </summary>
    Private permitirSeleccionarNoControlados As Boolean = False
    Private enCajaActual As Boolean? = Nothing
    Private bloqTotales As Boolean = False

    ''' <summary>
    ''' This overload does not set ClsVariablesSesion.Instancia, yet Load reads it, so a session
    ''' must already be in place before the form is shown.
    ''' </summary>
    Public Sub New(Optional filtroPorPosnet As Boolean = False, Optional lstExcluirCupones As List(Of pago_tarjeta) = Nothing, Optional noTransferidos As Boolean = False, Optional soloNoConciliados As Boolean = False, Optional SoloControlados As Boolean = False)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        dgvPagosTarj.AutoGenerateColumns = False
        dgvPagosTarj.AutoGenerateColumns = False

        lblPosnet.Visible = filtroPorPosnet
        cbxPosnetBuscar.Visible = filtroPorPosnet
        ' The coupons in this list, which may be Nothing, are handed to ClsTarjeta to be left out
        ' of the search.
        clsTarj.lstBlkCupones = lstExcluirCupones
        Me.enCartera = noTransferidos
        Me.soloNoConciliados = soloNoConciliados
        Me.soloControlados = SoloControlados

    End Sub


    Sub New(clsVarSession As ClsVariablesSesion, Optional filtroPorPosnet As Boolean = False, Optional lstExcluirCupones As List(Of pago_tarjeta) = Nothing, Optional enCartera As Boolean = False, Optional soloNoConciliados As Boolean = False, Optional soloControlados As Boolean = False, Optional permitirSeleccionarNoControlados As Boolean = True, Optional bloquearTotales As Boolean = False)

        ' The shared session is replaced before InitializeComponent, so Load and the styling read
        ' this session.
        ClsVariablesSesion.Instancia = clsVarSession

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        dgvPagosTarj.AutoGenerateColumns = False

        lblPosnet.Visible = filtroPorPosnet
        cbxPosnetBuscar.Visible = filtroPorPosnet
        clsTarj.lstBlkCupones = lstExcluirCupones
        Me.enCartera = enCartera
        Me.soloNoConciliados = soloNoConciliados
        Me.soloControlados = soloControlados
        Me.permitirSeleccionarNoControlados = permitirSeleccionarNoControlados
        Me.bloqTotales = bloquearTotales

    End Sub

    Private Sub DlgCupones_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        Me.Text += " - " & ClsVariablesSesion.Instancia.Sucursal.v_EmpresaSucursal

        dtpDesdeBuscar.Value = clsTarj.FirstDay()
        dtpHastaBuscar.Value = clsTarj.LastDay()

        pbxNoControlados.Image = My.Resources.cancel

        ' The icon column and its legend appear only when coupons that are not controlled cannot
        ' be taken.
        lblNoControlados.Visible = Not permitirSeleccionarNoControlados
        pbxNoControlados.Visible = Not permitirSeleccionarNoControlados
        colImagen.Visible = Not permitirSeleccionarNoControlados

        ' bloquearTotales hides both amount columns so totals are not shown.
        If bloqTotales Then
            Importe.Visible = False
            colNetodgvPagosTarj.Visible = False
        Else
            Importe.Visible = True
            colNetodgvPagosTarj.Visible = True
        End If

        With cbxPosnetBuscar.ComboBox
            .DisplayMember = "v_Nro_Descripcion"
            .ValueMember = "id"
            .DataSource = ClsVariablesSesion.Instancia.Sucursal.lst_Posnet
        End With

        ' The first search runs after the posnet combo has its data source, so the filter can read
        ' SelectedValue.
        btnBuscar_Click(Nothing, Nothing)

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        ' If the cash box is not valid, no search is run and the grid keeps its previous rows.
        If enCartera AndAlso Not ClsVariablesSesion.Instancia.Usuario.CajaValida(True) Then Exit Sub

        clsTarj.BuscarCuponesDisponibles(dtpDesdeBuscar.Value, dtpHastaBuscar.Value, enCartera, soloNoConciliados, soloControlados, False)
        ' The grid is unbound first so it rebinds and raises DataBindingComplete again.
        dgvPagosTarj.DataSource = Nothing
        ' When the posnet combo is hidden it is not Available, so every coupon passes; otherwise
        ' only coupons whose lot has the selected posnet id are kept.
        bgsCupones.DataSource = clsTarj.lstCuponesDisponibles.FindAll(Function(pt) Not cbxPosnetBuscar.Available OrElse pt.Lote_.posnet_id = cbxPosnetBuscar.ComboBox.SelectedValue)
        dgvPagosTarj.DataSource = bgsCupones

    End Sub

    Private Sub dgvPagosTarj_DoubleClick(sender As Object, e As EventArgs) Handles dgvPagosTarj.DoubleClick
        btnAceptar_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Every row is first reset to the blank image, then rows that are not controlled get the
    ''' cancel icon and a tooltip, but only while selecting them is not allowed.
    ''' </summary>
    Private Sub dgvPagosTarj_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvPagosTarj.DataBindingComplete

        For Each dgvr As DataGridViewRow In dgvPagosTarj.Rows

            dgvr.Cells(colImagen.Index).Value = My.Resources.vacio
            dgvr.Cells(colImagen.Index).ToolTipText = ""


            If Not permitirSeleccionarNoControlados AndAlso Not CType(dgvr.DataBoundItem, pago_tarjeta).v_controlado Then
                dgvr.Cells(colImagen.Index).Value = pbxNoControlados.Image
                dgvr.Cells(colImagen.Index).ToolTipText = "El cupón no ha sido controlado"
            End If

        Next

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' With no row selected nothing happens. One row returns the object itself, and several
        ' rows return a list.
        If dgvPagosTarj.SelectedRows.Count = 1 Then

            If Not permitirSeleccionarNoControlados AndAlso Not CType(dgvPagosTarj.SelectedRows(0).DataBoundItem, pago_tarjeta).v_controlado Then
                MessageBox.Show("No se puede tomar el cupón porque no ha sido controlado aún.", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If

            Me.Tag = dgvPagosTarj.SelectedRows(0).DataBoundItem
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        ElseIf dgvPagosTarj.SelectedRows.Count > 1 Then

            Dim lstCupones As New List(Of pago_tarjeta)
            For Each dgvr As DataGridViewRow In dgvPagosTarj.SelectedRows
                ' A row is kept if selecting uncontrolled coupons is allowed or if the coupon is
                ' controlled.
                If permitirSeleccionarNoControlados OrElse CType(dgvr.DataBoundItem, pago_tarjeta).v_controlado Then
                    lstCupones.Add(CType(dgvr.DataBoundItem, pago_tarjeta))
                End If
            Next

            ' Example: 5 rows selected with 3 controlled asks whether to take only those 3, with
            ' No as the default. With 0 controlled, a message is shown and the dialog stays open.
            If Not permitirSeleccionarNoControlados AndAlso dgvPagosTarj.SelectedRows.Count <> lstCupones.Count Then
                Dim selRows = dgvPagosTarj.SelectedRows.Count
                Dim canSelRows = lstCupones.Count
                If canSelRows > 0 Then
                    If MessageBox.Show("De los " & selRows & " cupones seleccionados, sólo " & canSelRows & " pueden tomarse porque los demás no han sido controlados aún. ¿Confirma que desea tomarlos?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                Else
                    MessageBox.Show("No se puede tomar ningún cupón de los seleccionados porque no han sido controlados aún.", "Atención", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            Me.Tag = lstCupones
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Cancel leaves Tag untouched.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
