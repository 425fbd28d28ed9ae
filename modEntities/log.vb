Imports MySql.Data.MySqlClient

''' <summary>A change made through the screens: what, on which table and row, by whom and when.</summary>
Public Class log
    Inherits ClsTabla(Of log)

    Public Property accion As String
    Public Property tabla_nombre As String
    Public Property registro_id As Integer
    Public Property descripcion As String
    ''' <summary>Extra values, one "nombre=valor" per line.</summary>
    Public Property adicional As String
    Public Property fechahora As Date
    Public Property usuario_id As Integer
    Public Property sucursal_id As Integer

    Public Sub New()
    End Sub

    Public Sub New(accion As String, tabla As String, descripcion As String)
        ' Delegates to the full constructor with registro_id 0.
        Me.New(accion, tabla, 0, descripcion)
    End Sub

    Public Sub New(accion As String, tabla As String, id As Integer, descripcion As String)
        Me.accion = accion
        tabla_nombre = tabla
        registro_id = id
        Me.descripcion = descripcion
        ' Time, user and branch are taken from ClsMain and the session instance, so the session
        ' needs a user and a branch before any log is built.
        fechahora = ClsMain.FechaHora
        usuario_id = ClsVariablesSesion.Instancia.Usuario.id
        sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
    End Sub

    Public Sub setAdicional(nombre As String, valor As Object)
        ' Appends one pair per call, with a line feed only between pairs: setAdicional("total",
        ' 150) then ("moneda", "USD") gives "total=150" and "moneda=USD" on two lines.
        adicional &= If(String.IsNullOrEmpty(adicional), "", vbLf) & nombre & "=" & CStr(valor)
    End Sub
End Class
