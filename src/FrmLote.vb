' Dialog for opening a card-terminal batch (lote): the user picks a posnet and types a batch
' number, and on confirmation a new lote is built from the selected posnet, the current date-time
' and the session user. The form hands the lote back through Tag with DialogResult OK. Cls holds
' the posnet chosen so far and the lote being built.
Imports modEntities
Imports modEstilos
Imports modFunciones

Public Class FrmLote
#Region "PROPIEDADES"
    Private Cls As New ClsLote
#End Region

#Region "CONSTRUCTORES"
    Public Sub New(ByVal posnet As posnet)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Cls.Posnet = posnet
    End Sub
    Public Sub New(ByVal ClsVarSession As ClsVariablesSesion, Optional ByVal posnet As posnet = Nothing)
        ' Replaces the shared session instance, which Load later uses for styling and Aceptar for
        ' the user id.
        ClsVariablesSesion.Instancia = ClsVarSession
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Cls.Posnet = posnet
    End Sub
#End Region

#Region "MÉTODOS"
    Private Sub FrmLote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        cbxPosnet.Visible = True
        lblPosnet.Visible = False

        Dim idPosnet As Integer = Cls.Posnet.id

        With cbxPosnet
            .DisplayMember = "v_Nro_Descripcion"
            .ValueMember = "id"
            .DataSource = ClsEnumerados.Instancia.lst_PosnetSucursal.FindAll(Function(x) Not x.baja)
            ' An Integer compared with Nothing is compared with 0, so a posnet id of 0 falls back
            ' to the saved idPosnet setting when that is positive.
            If idPosnet <> Nothing Then
                .SelectedValue = idPosnet
            ElseIf My.Settings.idPosnet > 0 Then
                .SelectedValue = My.Settings.idPosnet
            End If
        End With

        lblPosnet.Text = Cls.Posnet.v_Nro_Descripcion
        lblFecha.Text = FechaHora
        txtNroLote.SelectedText = ""
    End Sub
#End Region

#Region "EVENTOS"
    Private Sub txtNroLote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNroLote.KeyPress
        ' Each keystroke goes through FuncUtiles.contDecimal, and the character it returns
        ' replaces the typed one.
        e.KeyChar = FuncUtiles.contDecimal(txtNroLote, e.KeyChar, True, 2)
    End Sub
    Private Sub cbxPosnet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxPosnet.SelectedIndexChanged
        ' Selection changes update Cls.Posnet only while the combo is visible and has an item.
        If cbxPosnet.Visible AndAlso cbxPosnet.SelectedItem IsNot Nothing Then
            Cls.Posnet = CType(cbxPosnet.SelectedItem, posnet)
        End If
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The empty check comes before CDbl, so blank input reaches the error provider instead of
        ' being converted; "0" also ends there.
        If txtNroLote.Text <> "" AndAlso CDbl(txtNroLote.Text) > 0 Then
            If MessageBox.Show("¿Confirma que desea abrir el lote " & txtNroLote.Text & "?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Cls.Lote = Nothing
                ' CInt rounds half to even, so "12.5" gives batch 12.
                Cls.Lote.nro_lote = CInt(txtNroLote.Text)
                Cls.Lote.posnet_id = Cls.Posnet.id
                Cls.Lote.Posnet = Cls.Posnet
                Cls.Lote.fecha_apertura = FechaHora
                Cls.Lote.usuario_id = ClsVariablesSesion.Instancia.Usuario.entidad_id
                Cls.Lote.EstadoFila = "N"c
                Me.Tag = Cls.Lote
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            erpError.SetError(txtNroLote, "Debe indicar el número de lote.")
        End If
    End Sub
#End Region

End Class
