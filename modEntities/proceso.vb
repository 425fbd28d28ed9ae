Imports MySql.Data.MySqlClient

Public Class proceso
    Inherits ClsTabla(Of proceso)

    Public Property comprobante As String
    Public Property observacion As String
    Public Property proceso_cat_id As Integer
    Public Property sucursal_id As Integer

    Private _Proceso_cat As proceso_cat
    Public Property Proceso_cat As proceso_cat
        Get
            Return Cargar(_Proceso_cat, proceso_cat_id)
        End Get
        Set(value As proceso_cat)
            _Proceso_cat = value
            If value IsNot Nothing AndAlso value.id <> 0 Then proceso_cat_id = value.id
        End Set
    End Property

    Private _lst_libro_diario As List(Of libro_diario)
    Public Property lst_libro_diario As List(Of libro_diario)
        Get
            Return CargarLista(_lst_libro_diario, "proceso_id")
        End Get
        Set(value As List(Of libro_diario))
            _lst_libro_diario = value
        End Set
    End Property
End Class
