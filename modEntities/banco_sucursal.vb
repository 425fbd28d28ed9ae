Imports MySql.Data.MySqlClient

Public Class banco_sucursal
    Inherits ClsTabla(Of banco_sucursal)

    Public Property banco_id As Integer
    Public Property nombre As String

    Private _Banco As banco
    Public Property Banco As banco
        Get
            ' Loads the bank for banco_id, and reloads it when banco_id no longer matches the
            ' cached bank.
            Return Cargar(_Banco, banco_id)
        End Get
        Set(value As banco)
            _Banco = value
            ' An unsaved bank (id 0) is cached without changing banco_id.
            If value IsNot Nothing AndAlso value.id <> 0 Then banco_id = value.id
        End Set
    End Property
End Class
