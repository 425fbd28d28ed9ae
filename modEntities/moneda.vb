Imports MySql.Data.MySqlClient

Public Class moneda
    Inherits ClsTabla(Of moneda)

    Public Property nombre As String
    Public Property simbolo As String
    ''' <summary>Pesos per unit of this currency (1 for the peso).</summary>
    Public Property cotizacion As Decimal
    ''' <summary>The currency this one is a kind of (e.g. small dollar notes of the dollar); 0 when none.</summary>
    Public Property moneda_base_id As Integer

    Public Sub New()
    End Sub

    Public Sub New(id As Integer)
        FillBy(id, Nothing)
    End Sub

    ''' <summary>The importe in this currency, in pesos.</summary>
    Public Function Cotizar(importe As Decimal) As Decimal
        Return importe * cotizacion
    End Function

    ''' <summary>The importe in pesos, in this currency.</summary>
    Public Function CotizarDePeso(importe As Decimal) As Decimal
        Return importe / cotizacion
    End Function

    Private _MonedaBase As moneda
    Public ReadOnly Property v_Base_o_Moneda As moneda
        Get
            If moneda_base_id = 0 Then Return Me
            Return Cargar(_MonedaBase, moneda_base_id)
        End Get
    End Property
End Class
