Imports MySql.Data.MySqlClient

''' <summary>
''' A link between a card and a bank; tarjeta.lst_TarjetaBanco reads only the rows whose baja is
''' NULL.
''' </summary>
Public Class tarjeta_banco
    Inherits ClsTabla(Of tarjeta_banco)

    Public Property baja As Date
    Public Property banco_id As Integer
    Public Property tarjeta_id As Integer
    Public Property v_seleccionado As Boolean

    Private _Banco As banco
    ''' <summary>
    ''' The setter keeps the old banco_id unless it is given a bank with a nonzero id, as in the
    ''' other link properties.
    ''' </summary>
    Public Property Banco As banco
        Get
            Return Cargar(_Banco, banco_id)
        End Get
        Set(value As banco)
            _Banco = value
            If value IsNot Nothing AndAlso value.id <> 0 Then banco_id = value.id
        End Set
    End Property

    Private _Tarjeta As tarjeta
    Public Property Tarjeta As tarjeta
        Get
            Return Cargar(_Tarjeta, tarjeta_id)
        End Get
        Set(value As tarjeta)
            _Tarjeta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_id = value.id
        End Set
    End Property

    Public ReadOnly Property v_banco As String
        Get
            ' Goes through Banco's getter and its Cargar call on banco_id.
            Return Banco.nombre
        End Get
    End Property
End Class
