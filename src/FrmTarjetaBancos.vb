Imports modEntities
Imports modEstilos

''' <summary>
''' Ticks the banks that issue one card. The links are edited in the card's lst_TarjetaBanco only
''' (new ones with id 0, removed ones marked "D"); PersistirTarjeta saves them.
''' </summary>
Public Class FrmTarjetaBancos

    Private cls As New ClsTarjeta

    Public Sub New(tarjeta As tarjeta)
        InitializeComponent()
        cls.Tarjeta = tarjeta
    End Sub

    Private Sub FrmTarjetaBancos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        Me.Text = "Bancos de " & cls.Tarjeta.nombre
        cls.CargarTarjetaBancos()
        dgvBancos.AutoGenerateColumns = False
        dgvBancos.DataSource = cls.lstTarjetaBanco
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        dgvBancos.EndEdit()
        Dim vinculos = cls.Tarjeta.lst_TarjetaBanco
        For Each tb In cls.lstTarjetaBanco
            If tb.v_seleccionado AndAlso Not vinculos.Contains(tb) Then
                vinculos.Add(tb)
            ElseIf Not tb.v_seleccionado AndAlso vinculos.Contains(tb) Then
                If tb.id = 0 Then vinculos.Remove(tb) Else tb.EstadoFila = "D"
            End If
        Next
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
