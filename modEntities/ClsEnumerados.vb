Imports MySql.Data.MySqlClient

''' <summary>
''' The catalogues the screens pick from: each list loads its rows on first read and is kept;
''' assigning Nothing empties it, so the next read loads it again.
''' </summary>
Public Class ClsEnumerados
    Public Enum Acceso
        Administrador
        Nivel2
        CAJA
        PRIVADO
        propietarios
    End Enum

    Private Shared _instancia As ClsEnumerados
    Public Shared Property Instancia As ClsEnumerados
        Get
            If _instancia Is Nothing Then _instancia = New ClsEnumerados
            Return _instancia
        End Get
        Set(value As ClsEnumerados)
            _instancia = value
        End Set
    End Property

    Private _lst_tarjeta_percepcion As List(Of tarjeta_percepcion)
    Public Property lst_tarjeta_percepcion As List(Of tarjeta_percepcion)
        Get
            If _lst_tarjeta_percepcion Is Nothing Then _lst_tarjeta_percepcion = tarjeta_percepcion.FillList("", Nothing)
            Return _lst_tarjeta_percepcion
        End Get
        Set(value As List(Of tarjeta_percepcion))
            _lst_tarjeta_percepcion = value
        End Set
    End Property
End Class
