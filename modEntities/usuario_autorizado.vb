Imports MySql.Data.MySqlClient

''' <summary>
''' A permission granted to a user: one row per user and permission. A row with usuario_id 0
''' only registers a permission (with its descripcion) so that an administrator can grant it.
''' </summary>
Public Class usuario_autorizado
    Inherits ClsTabla(Of usuario_autorizado)

    Public Property usuario_id As Integer
    Public Property permiso As String
    Public Property descripcion As String

    ''' <summary>usuarioId 0 means the session's user.</summary>
    Public Shared Function EstaAutorizado(permiso As String, usuarioId As Integer) As Boolean
        If usuarioId = 0 Then usuarioId = ClsVariablesSesion.Instancia.Usuario.id
        Return FillList("usuario_id = @p0 AND permiso = @p1", Nothing, usuarioId, permiso).Any()
    End Function

    ''' <summary>As above; a permission not yet known is registered with that descripcion.</summary>
    Public Shared Function EstaAutorizado(permiso As String, descripcion As String, usuarioId As Integer) As Boolean
        If Not FillList("permiso = @p0 LIMIT 1", Nothing, permiso).Any() Then
            Call New usuario_autorizado With {.permiso = permiso, .descripcion = descripcion}.Insert(Nothing, Nothing)
        End If
        Return EstaAutorizado(permiso, usuarioId)
    End Function
End Class
