Imports MySql.Data.MySqlClient

''' <summary>
''' Links a tarjeta_promocion to a tarjeta_comercio; FillListByTarjeta in tarjeta_promocion finds
''' promotions through these rows.
''' </summary>
Public Class tarjeta_promocion_comercio
    Inherits ClsTabla(Of tarjeta_promocion_comercio)

    Public Property tarjeta_comercio_id As Integer
    Public Property tarjeta_promocion_id As Integer

    ''' <summary>
    ''' The setter updates tarjeta_comercio_id only for a nonzero id, so an unsaved merchant keeps
    ''' the old id.
    ''' </summary>
    Private _Tarjeta_comercio As tarjeta_comercio
    Public Property Tarjeta_comercio As tarjeta_comercio
        Get
            Return Cargar(_Tarjeta_comercio, tarjeta_comercio_id)
        End Get
        Set(value As tarjeta_comercio)
            _Tarjeta_comercio = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_comercio_id = value.id
        End Set
    End Property
End Class
