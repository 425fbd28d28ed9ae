Imports MySql.Data.MySqlClient

Public Class cliente
    Inherits ClsTabla(Of cliente)

    Public Property cupo As Decimal
    Public Property entidad_id As Integer
    Public Property AyN As String

    Private _lst_ClienteClienteCat As List(Of cliente_cliente_cat)
    Public Property lst_ClienteClienteCat As List(Of cliente_cliente_cat)
        Get
            Return CargarLista(_lst_ClienteClienteCat, "cliente_id")
        End Get
        Set(value As List(Of cliente_cliente_cat))
            _lst_ClienteClienteCat = value
        End Set
    End Property
End Class
