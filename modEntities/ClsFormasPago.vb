Public Class ClsFormasPago
    ''' <summary>The form is a credit or debit card.</summary>
    Public Shared Function Tarjeta(fp As forma_pago) As Boolean
        Return If(fp.tipo, "").ToUpper.Contains("TARJETA")
    End Function
End Class
