Imports MySql.Data.MySqlClient

Public Class usuario
    Inherits ClsTabla(Of usuario)

    Public Property entidad_id As Integer

    Public Sub FillByUsuario(id As Integer, conn As MySqlConnection)
        FillBy(id, conn)
    End Sub
End Class
