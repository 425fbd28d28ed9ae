Imports MySql.Data.MySqlClient

''' <summary>
''' A retention kind, named and typed; pago_retencion refers to it.
''' </summary>
Public Class retencion
    Inherits ClsTabla(Of retencion)

    Public Property nombre As String
    ''' <summary>SUFRIDA or EFECTUADA.</summary>
    Public Property tipo As String
End Class
