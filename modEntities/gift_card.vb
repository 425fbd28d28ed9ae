Imports MySql.Data.MySqlClient

Public Class gift_card
    Inherits ClsTabla(Of gift_card)

    Public Property saldo As Decimal
End Class
