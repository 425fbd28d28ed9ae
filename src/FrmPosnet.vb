' A Windows Forms editor for posnet records. The grid shows the results of cls.BuscarPosnets
' filtered by description, and selecting a row copies that record's fields into the edit panel.
' New, Modify and Delete set EstadoFila to "N", "U" or "D" on cls.posnet before
' cls.PersistirPosnet runs, and each successful persist re-runs the search. HabilitarGuardar and
' InhabilitarGuardar switch between browse mode (grid on, panel off) and edit mode (the reverse).
' The country, province and locality combos cascade through clsGeo.
Imports modEntities
Imports modFunciones

Public Class FrmPosnet
    ''' <summary>
    ''' Holds the current record in cls.posnet, which the selection, new, modify, delete and save
    ''' handlers all read or replace.
    ''' </summary>
    Private cls As New ClsPosnet
    Private clsGeo As New modGeografia.ClsGeografia

    Public Sub New()

        ' Llamada necesaria para diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Public Sub New(ByVal clsVarSession As ClsVariablesSesion)
        ' The session instance is set before InitializeComponent, so Load can read the branch,
        ' company and icon from it.
        ClsVariablesSesion.Instancia = clsVarSession
        InitializeComponent()

    End Sub

    Private Sub FrmPosnet_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = FuncUtiles.Bytes2Icon(ClsVariablesSesion.Instancia.Sucursal.pic_icon)

        modEstilos.ClsEstilo.AplicarEstilo(Me, modEntities.ClsVariablesSesion.Instancia)

        With Cbxpais
            .DisplayMember = "nombre"
            .ValueMember = "id"
            .DataSource = ClsEnumerados.Instancia.Paises
        End With

        With cbxSucursal
            .DisplayMember = "nombre"
            .ValueMember = "id"
            ' Only branches whose empresa_id matches the session company are offered.
            .DataSource = ClsEnumerados.Instancia.lst_Sucursal.Where(Function(s) s.empresa_id = ClsVariablesSesion.Instancia.Empresa.id).ToList
        End With

        dgvPosnets.AutoGenerateColumns = False
        txtNro.MaxLength = ClsEnumerados.Instancia.getPrecisionColumn("posnet", "nro_posnet")

        txtDescripcion.MaxLength = ClsEnumerados.Instancia.getLengthColumn("posnet", "descripcion")

        ' The initial search runs before InhabilitarGuardar, so Modify and Delete are enabled only
        ' if the loaded grid has a current row.
        btnBuscar_Click(Nothing, Nothing)
        InhabilitarGuardar()

    End Sub

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        dgvPosnets.DataSource = cls.BuscarPosnets(txtDescripcionBuscar.Text)
    End Sub

    Private Sub dgvPosnets_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgvPosnets.SelectionChanged
        If dgvPosnets.CurrentRow IsNot Nothing Then
            cls.posnet = CType(dgvPosnets.CurrentRow.DataBoundItem, posnet)
            With cls.posnet
                txtNro.Text = .nro_posnet
                txtDescripcion.Text = .descripcion

                ' The parent value is set before the child each time, so the parent's
                ' SelectedIndexChanged handler can fill the child list before the child value is
                ' selected.
                Cbxpais.SelectedValue = .Localidad.Provincia.pais_id
                CbxProvincia.SelectedValue = .Localidad.provincia_id
                CbxLocalidad.SelectedValue = .localidad_id
                cbxSucursal.SelectedValue = .sucursal_id

                chkBaja.Checked = .baja
            End With
        Else
            ' With no current row, the record is cleared and the branch combo falls back to the
            ' session branch.
            cls.posnet = Nothing
            cbxSucursal.SelectedValue = ClsVariablesSesion.Instancia.Sucursal.id
        End If

    End Sub


    Private Sub HabilitarGuardar()
        pnlPosnet.Enabled = True
        dgvPosnets.Enabled = False
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True

    End Sub

    Private Sub InhabilitarGuardar()
        pnlPosnet.Enabled = False
        dgvPosnets.Enabled = True
        btnNuevo.Enabled = True
        txtNro.Text = ""
        txtDescripcion.Text = ""

        ' Modify and Delete are enabled only while the grid has a current row, because both act on
        ' cls.posnet.
        btnModificar.Enabled = dgvPosnets.CurrentRow IsNot Nothing
        btnEliminar.Enabled = dgvPosnets.CurrentRow IsNot Nothing
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
    End Sub

    Private Sub PintarPredeterminado()
        Dim row As DataGridViewRow
        For Each row In dgvPosnets.Rows
            ' The row whose id equals My.Settings.idPosnet is drawn DarkSlateGray. Every other row
            ' gets RGB(68, 68, 68), or RGB(84, 84, 84) when selected. ColorTranslator.FromOle
            ' converts these RGB values into Color.
            If row.DataBoundItem.id = My.Settings.idPosnet Then
                row.DefaultCellStyle.BackColor = Color.DarkSlateGray
                row.DefaultCellStyle.SelectionBackColor = Color.DarkSlateGray
            Else
                row.DefaultCellStyle.BackColor = ColorTranslator.FromOle(RGB(68, 68, 68))
                row.DefaultCellStyle.SelectionBackColor = ColorTranslator.FromOle(RGB(84, 84, 84))
            End If
        Next

    End Sub

    Private Sub Cbxpais_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cbxpais.SelectedIndexChanged
        ' Only a positive id triggers a refill, so an empty or zero selection leaves the province
        ' list unchanged.
        If Cbxpais.SelectedValue > 0 Then
            clsGeo.FillcbxbyProvincias(CbxProvincia, Cbxpais.SelectedItem)
        End If
    End Sub

    Private Sub CbxProvincia_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CbxProvincia.SelectedIndexChanged
        If CbxProvincia.SelectedValue > 0 Then
            clsGeo.FillcbxbyLocalidades(CbxLocalidad, CbxProvincia.SelectedItem)
        End If
    End Sub

    Private Sub dgvPosnets_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvPosnets.DataBindingComplete
        ' Runs after every rebind, so each new search result gets the default-row highlight.
        PintarPredeterminado()
    End Sub

    Private Sub txtNro_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNro.KeyPress
        e.KeyChar = FuncUtiles.contDecimal(sender, e.KeyChar, True, 2)
    End Sub


    Private Sub txtNro_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtNro.Validating
        ErrorProvider1.SetError(sender, Nothing)
        ' A control reports Enabled as false while its parent panel is disabled, so this check is
        ' skipped in browse mode.
        If txtNro.Visible AndAlso txtNro.Enabled Then

            ' Empty, non-numeric or zero input is rejected. For example, "0" and "abc" fail here,
            ' while "12" goes on to the upper-bound check.
            If String.IsNullOrWhiteSpace(txtNro.Text) OrElse Not IsNumeric(txtNro.Text) OrElse CDbl(txtNro.Text) = 0 Then
                ErrorProvider1.SetError(sender, "Debe indicar el número")
                e.Cancel = True

            Else
                ' The upper bound comes from the nro_posnet column definition. If it returned
                ' 9999, "10000" would be rejected here.
                Dim max As UInteger = ClsEnumerados.Instancia.getMaxInteger("posnet", "nro_posnet")
                If CDbl(txtNro.Text) > max Then
                    ErrorProvider1.SetError(sender, String.Format("El valor no puede ser superior a {0}", max))
                    e.Cancel = True
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' This handler can be shared by several text boxes, so it works on the sender cast to TextBox
    ''' instead of a named field.
    ''' </summary>
    Private Sub txt_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtDescripcion.Validating
        ErrorProvider1.SetError(sender, Nothing)
        With CType(sender, TextBox)
            If .Visible AndAlso .Enabled AndAlso String.IsNullOrWhiteSpace(.Text) Then
                ErrorProvider1.SetError(sender, "Indique el dato")
                e.Cancel = True
            End If
        End With
    End Sub


    Private Sub btnNuevo_Click(sender As System.Object, e As System.EventArgs) Handles btnNuevo.Click
        cls.posnet = Nothing
        cls.posnet.EstadoFila = "N"
        cls.posnet.sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
        HabilitarGuardar()
        txtNro.Text = ""
        txtDescripcion.Text = ""
        chkBaja.Checked = False
        cbxSucursal.SelectedValue = ClsVariablesSesion.Instancia.Sucursal.id
        txtNro.Focus()
    End Sub

    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click
        cls.posnet.EstadoFila = "U"
        HabilitarGuardar()
        ' Only the text fields are reloaded from the row. The combos and checkbox keep the values
        ' set on selection.
        txtNro.Text = dgvPosnets.CurrentRow.DataBoundItem.nro_posnet
        txtDescripcion.Text = dgvPosnets.CurrentRow.DataBoundItem.descripcion

    End Sub

    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click
        Dim msg As String = ""
        ' Deletion is blocked when the record has operations. The message describing them comes
        ' back through msg, and the user is told to mark the record as Dado de Baja instead.
        If cls.PosnetTieneOperaciones(msg) Then
            MessageBox.Show(String.Format("No se puede eliminar el posnet: {0}.{1}Puede modificarlo y colocarlo como Dado de Baja.", msg, vbNewLine))
            Exit Sub
        End If

        ' Button2 makes "No" the default answer.
        If MessageBox.Show("¿Desea eliminar el posnet?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            cls.posnet.EstadoFila = "D"
            cls.PersistirPosnet()
            btnBuscar_Click(Nothing, Nothing)

        End If

    End Sub


    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        ' Re-running the selection handler restores the combos and checkbox from the current row.
        ' InhabilitarGuardar then clears both text boxes, so they end up empty.
        dgvPosnets_SelectionChanged(Nothing, Nothing)
        InhabilitarGuardar()
        txtNro.Text = ""
        txtDescripcion.Text = ""
    End Sub


    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click
        ' ValidateChildren runs the Validating handlers above, and any one that sets e.Cancel
        ' stops the save.
        If Me.ValidateChildren Then

            With cls.posnet
                If IsNumeric(txtNro.Text) Then
                    .nro_posnet = txtNro.Text
                End If
                .descripcion = txtDescripcion.Text
                .localidad_id = CbxLocalidad.SelectedValue
                .sucursal_id = cbxSucursal.SelectedValue
                .baja = chkBaja.Checked
            End With

            ' If the persist fails, the form stays in edit mode with the entered values, so the
            ' user can correct them and retry.
            If cls.PersistirPosnet() = True Then
                btnBuscar_Click(Nothing, Nothing)
                InhabilitarGuardar()
            End If
        End If
    End Sub


End Class
