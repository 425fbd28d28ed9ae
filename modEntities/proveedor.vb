Imports MySql.Data.MySqlClient

''' <summary>
''' A supplier row; only razon_social is held.
''' </summary>
Public Class proveedor
    Inherits ClsTabla(Of proveedor)

    Public Property razon_social As String

    Public ReadOnly Property v_ProveedorAyN As String
        Get
            ' The display name is razon_social itself, unchanged.
            Return razon_social
        End Get
    End Property

End Class
