Imports MySql.Data.MySqlClient

Public Class gift_card
    Inherits ClsTabla(Of gift_card)

    Public Property codigo As String
    Public Property saldo As Decimal
    Public Property vencimiento As Date
    Public Property anulada As Boolean

    Public Sub FillByCodigo(codigo As String, conn As MySqlConnection)
        ' Takes the first row with that codigo; with no match the instance is left untouched, so a
        ' fresh one keeps id 0.
        Dim g As gift_card = FillList("codigo = @p0", conn, codigo).FirstOrDefault()
        If g IsNot Nothing Then RestaurarDesde(g)
    End Sub

    ''' <summary>Why the card cannot pay; empty when it can.</summary>
    Public ReadOnly Property vMotivoNoUsable As String
        Get
            ' Checks run in this order and the first that fails gives the reason; id 0 means the
            ' code lookup found nothing.
            If id = 0 Then Return "No existe una gift card con ese código."
            If anulada Then Return "La gift card está anulada."
            ' Date.MinValue means no expiry; a card expiring today still passes, since the test is
            ' strictly earlier than FechaHoy.
            If vencimiento <> Date.MinValue AndAlso vencimiento < ClsMain.FechaHoy Then Return "La gift card venció el " & vencimiento.ToShortDateString & "."
            If saldo <= 0 Then Return "La gift card no tiene saldo."
            Return ""
        End Get
    End Property

    Public ReadOnly Property vPuedeUsarse As Boolean
        Get
            Return vMotivoNoUsable = ""
        End Get
    End Property
End Class
