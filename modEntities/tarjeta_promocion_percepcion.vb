Imports MySql.Data.MySqlClient

''' <summary>
''' Links a promotion to a tarjeta_percepcion; v_PercepcionesNoaplican lists the descripcion of each
''' of these rows whose EstadoFila is not "D".
''' </summary>
Public Class tarjeta_promocion_percepcion
    Inherits ClsTabla(Of tarjeta_promocion_percepcion)

    Public Property tarjeta_percepcion_id As Integer
    Public Property tarjeta_promocion_id As Integer

    ''' <summary>
    ''' Both related objects are cached and loaded through Cargar from their id columns. Each setter
    ''' copies the id only when it is nonzero, so Nothing or an unsaved object leaves the stored id
    ''' unchanged.
    ''' </summary>
    Private _Tarjeta_promocion As tarjeta_promocion
    Public Property Tarjeta_promocion As tarjeta_promocion
        Get
            Return Cargar(_Tarjeta_promocion, tarjeta_promocion_id)
        End Get
        Set(value As tarjeta_promocion)
            _Tarjeta_promocion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_promocion_id = value.id
        End Set
    End Property

    Private _Tarjeta_percepcion As tarjeta_percepcion
    Public Property Tarjeta_percepcion As tarjeta_percepcion
        Get
            Return Cargar(_Tarjeta_percepcion, tarjeta_percepcion_id)
        End Get
        Set(value As tarjeta_percepcion)
            _Tarjeta_percepcion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_percepcion_id = value.id
        End Set
    End Property
End Class
