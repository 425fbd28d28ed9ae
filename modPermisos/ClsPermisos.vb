Imports modEntities

''' <summary>Opening of forms and permission checks of the session's user.</summary>
Public Class ClsPermisos
    ''' <summary>Makes frm a child of the application's MDI window, when there is one, and returns it.</summary>
    Public Shared Function loadMForm(frm As Form) As Form
        frm.MdiParent = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.IsMdiContainer)
        Return frm
    End Function

    ''' <summary>Returns frm ready to show: as a dialog centred on its owner, else as an MDI child (see loadMForm).</summary>
    Public Shared Function loadForm(frm As Form, dialogo As Boolean) As Form
        If Not dialogo Then Return loadMForm(frm)
        frm.StartPosition = FormStartPosition.CenterParent
        Return frm
    End Function

    ''' <summary>
    ''' True when usr holds permiso (registered with descripcion when it does not exist yet). Otherwise,
    ''' with pedirAutorizacion, another user who holds it may authorise the action in FrmAutorizar,
    ''' which shows detalle.
    ''' </summary>
    Public Shared Function EstaAutorizadoPara(usr As usuario, permiso As String, pedirAutorizacion As Boolean, detalle As String, descripcion As String) As Boolean
        If usuario_autorizado.EstaAutorizado(permiso, descripcion, usr.id) Then Return True
        If Not pedirAutorizacion Then Return False
        Using frm As New FrmAutorizar(ClsVariablesSesion.Instancia, permiso, detalle)
            Return frm.ShowDialog() = DialogResult.OK
        End Using
    End Function
End Class
