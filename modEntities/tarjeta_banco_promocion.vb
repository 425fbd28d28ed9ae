Imports MySql.Data.MySqlClient

''' <summary>
''' tarjeta_banco_id holds the id of a tarjeta_banco row, not of a bank; the setter copies it only
''' from a link with a nonzero id.
''' </summary>
Public Class tarjeta_banco_promocion
    Inherits ClsTabla(Of tarjeta_banco_promocion)

    Public Property tarjeta_banco_id As Integer
    Public Property tarjeta_promocion_id As Integer

    Private _Tarjeta_banco As tarjeta_banco
    Public Property Tarjeta_banco As tarjeta_banco
        Get
            Return Cargar(_Tarjeta_banco, tarjeta_banco_id)
        End Get
        Set(value As tarjeta_banco)
            _Tarjeta_banco = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_banco_id = value.id
        End Set
    End Property
End Class
