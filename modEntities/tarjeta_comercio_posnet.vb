Imports MySql.Data.MySqlClient

''' <summary>
''' Links a card's merchant (tarjeta_comercio_id) to a posnet; tarjeta_comercio.v_Posnets lists the
''' posnets through these rows.
''' </summary>
Public Class tarjeta_comercio_posnet
    Inherits ClsTabla(Of tarjeta_comercio_posnet)

    Public Property posnet_id As Integer
    Public Property tarjeta_comercio_id As Integer

    Private _Posnet As posnet
    Public Property Posnet As posnet
        Get
            Return Cargar(_Posnet, posnet_id)
        End Get
        Set(value As posnet)
            _Posnet = value
            If value IsNot Nothing AndAlso value.id <> 0 Then posnet_id = value.id
        End Set
    End Property
End Class
