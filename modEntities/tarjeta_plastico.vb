Imports MySql.Data.MySqlClient

''' <summary>
''' Holds only banco_sucursal_cuenta_id, with no loader for the row it names.
''' </summary>
Public Class tarjeta_plastico
    Inherits ClsTabla(Of tarjeta_plastico)

    Public Property banco_sucursal_cuenta_id As Integer
End Class
