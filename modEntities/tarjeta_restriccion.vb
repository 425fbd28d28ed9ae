Imports MySql.Data.MySqlClient

''' <summary>
''' Holds column values only; no related-object loader is declared for tarjeta_cuenta_id or
''' tarjeta_restriccion_padre_id.
''' </summary>
Public Class tarjeta_restriccion
    Inherits ClsTabla(Of tarjeta_restriccion)

    Public Property condicion As String
    Public Property logico As String
    Public Property nombre As String
    Public Property tarjeta_cuenta_id As Integer
    Public Property tarjeta_restriccion_padre_id As Integer
    Public Property valor As Decimal
End Class
