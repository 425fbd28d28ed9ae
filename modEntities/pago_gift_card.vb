Imports MySql.Data.MySqlClient

''' <summary>
''' Links one pago to the gift card used for it; GiftCard loads that card from gift_card_id.
''' </summary>
Public Class pago_gift_card
    Inherits ClsTabla(Of pago_gift_card)

    Public Property gift_card_id As Integer
    Public Property pago_id As Integer

    Private _GiftCard As gift_card
    Public Property GiftCard As gift_card
        Get
            Return Cargar(_GiftCard, gift_card_id)
        End Get
        Set(value As gift_card)
            _GiftCard = value
            ' gift_card_id changes only when a saved card (id not 0) is assigned.
            If value IsNot Nothing AndAlso value.id <> 0 Then gift_card_id = value.id
        End Set
    End Property
End Class
