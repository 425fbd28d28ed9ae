Imports MySql.Data.MySqlClient

Public Class cuenta_digital
    Inherits ClsTabla(Of cuenta_digital)

    Public Property descripcion As String

    ''' <summary>
    ''' Returns descripcion unchanged. The v_ prefix keeps it out of the columns.
    ''' </summary>
    Public ReadOnly Property v_Descripcion As String
        Get
            Return descripcion
        End Get
    End Property

End Class
