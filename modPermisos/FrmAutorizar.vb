Imports modEntities

''' <summary>
''' Lets a user who holds permiso authorise an action for the session's user, with his user number
''' and password. Returns DialogResult OK (and that usuario in Tag) when he may.
''' </summary>
Public Class FrmAutorizar
    Private ReadOnly _permiso As String

    Public Sub New(ses As ClsVariablesSesion, permiso As String, detalle As String)
        InitializeComponent()
        If ses IsNot Nothing Then ClsVariablesSesion.Instancia = ses
        _permiso = permiso
        lblPermiso.Text = permiso
        lblDetalle.Text = detalle
    End Sub

    Private Sub txtUsuario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUsuario.KeyPress
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim id As Integer
        Dim usr As usuario = Nothing
        If Integer.TryParse(txtUsuario.Text, id) AndAlso id > 0 Then usr = usuario.FillById(id, Nothing)
        If usr Is Nothing OrElse usr.id = 0 OrElse usr.clave <> txtClave.Text Then
            lblError.Text = "Usuario o contraseña incorrectos"
        ElseIf Not usuario_autorizado.EstaAutorizado(_permiso, usr.id) Then
            lblError.Text = "El usuario no tiene el permiso"
        Else
            Tag = usr
            DialogResult = DialogResult.OK
            Close()
            Exit Sub
        End If
        txtClave.Clear()
        txtClave.Focus()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
