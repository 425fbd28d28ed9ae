Public Class ClsGiftCard
    ''' <summary>Gift cards are in use (parameter USA GIFT CARD = 1).</summary>
    Public Shared ReadOnly Property Activo As Boolean
        Get
            Return parametro.GetValor("USA GIFT CARD", "0", "1 = se pueden cobrar ventas con gift card") = "1"
        End Get
    End Property
End Class
