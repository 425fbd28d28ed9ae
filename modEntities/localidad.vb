Imports MySql.Data.MySqlClient

Public Class localidad
    Inherits ClsTabla(Of localidad)

    Public Property nombre As String
    Public Property provincia_id As Integer

    Private _Provincia As provincia
    Public Property Provincia As provincia
        Get
            ' The getter passes the held province and provincia_id to Cargar.
            Return Cargar(_Provincia, provincia_id)
        End Get
        Set(value As provincia)
            _Provincia = value
            ' provincia_id follows only a non-null province with a nonzero id; Nothing leaves it
            ' unchanged.
            If value IsNot Nothing AndAlso value.id <> 0 Then provincia_id = value.id
        End Set
    End Property
End Class
