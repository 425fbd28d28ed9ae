Imports MySql.Data.MySqlClient

''' <summary>
''' One instalment of a pago_vale: its number, amount, due date and voucher number, found by
''' pago_vale_id.
''' </summary>
Public Class pago_vale_linea
    Inherits ClsTabla(Of pago_vale_linea)

    Public Property pago_vale_id As Integer
    Public Property cuota As Integer
    Public Property importe As Decimal
    Public Property nro_comprobante As String
    Public Property vencimiento As Date
End Class
