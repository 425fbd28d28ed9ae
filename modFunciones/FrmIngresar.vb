''' <summary>Asks the user to choose one item of a list; the chosen item is returned in Tag with DialogResult OK.</summary>
Public Class FrmIngresar
    Public Sub New(pregunta As String, titulo As String, lista As Object, valueMember As String, displayMember As String, valorInicial As Object)
        InitializeComponent()
        Text = titulo
        lblPregunta.Text = pregunta
        cbxLista.DisplayMember = displayMember
        cbxLista.ValueMember = valueMember
        cbxLista.DataSource = lista
        If valorInicial IsNot Nothing AndAlso valorInicial.ToString() <> "" Then cbxLista.SelectedValue = valorInicial
        cbxAjustaAncho(cbxLista)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If cbxLista.SelectedItem Is Nothing Then Exit Sub
        Tag = cbxLista.SelectedItem
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
