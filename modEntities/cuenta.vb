Imports MySql.Data.MySqlClient

Public Class cuenta
    Inherits ClsTabla(Of cuenta)

    Public Property descripcion As String
    Public Property ingreso As Integer

    ''' <summary>
    ''' Loads this account's columns through FillBy.
    ''' </summary>
    Public Sub FillBycuenta(id As Integer, conn As MySqlConnection)
        FillBy(id, conn)
    End Sub

    Public ReadOnly Property v_IdDescripcion As String
        Get
            ' Example: id 12 with descripcion Ventas gives "12 - Ventas".
            Return id & " - " & descripcion
        End Get
    End Property
End Class
