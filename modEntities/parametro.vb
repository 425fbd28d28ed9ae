Imports MySql.Data.MySqlClient

Public Class parametro
    Inherits ClsTabla(Of parametro)

    Public Property nombre As String
    Public Property valor As String
    Public Property descripcion As String
    Public Property acceso As Integer
    Public Property modulo As String

    ''' <summary>
    ''' The value of the parameter of that name; a parameter not yet in the table is created with
    ''' the default value, so that an administrator can find and change it.
    ''' </summary>
    Public Shared Function GetValor(nombre As String, valorPorDefecto As Object, descripcion As String, Optional acceso As ClsEnumerados.Acceso = ClsEnumerados.Acceso.Administrador, Optional modulo As String = "") As String
        Dim p As parametro = FillList("nombre = @p0", Nothing, nombre).FirstOrDefault()
        If p Is Nothing Then
            p = New parametro With {.nombre = nombre, .valor = CStr(valorPorDefecto), .descripcion = descripcion, .acceso = acceso, .modulo = modulo}
            p.Insert(Nothing, Nothing)
        End If
        Return p.valor
    End Function
End Class
