Imports MySql.Data.MySqlClient

''' <summary>
''' Settings of the installation: one row per property, of a form (formulario) or of the whole
''' system (formulario empty).
''' </summary>
Public Class cfg_Configuracion
    Inherits ClsTabla(Of cfg_Configuracion)

    Public Property formulario As String
    Public Property propiedad As String
    Public Property valor As String

    ''' <summary>The value of a system-wide property, "" when it is not set.</summary>
    Public Shared Function ValorDe(propiedad As String) As String
        Dim c As cfg_Configuracion = FillList("propiedad = @p0 AND (formulario IS NULL OR formulario = '')", Nothing, propiedad).FirstOrDefault()
        Return If(c Is Nothing, "", c.valor)
    End Function

    ''' <summary>Settlements take the coupons still in the cash box (en cartera).</summary>
    Public Shared ReadOnly Property Param_CUPON_EN_CARTERA As Boolean
        Get
            Return ValorDe("CUPON_EN_CARTERA") = "1"
        End Get
    End Property

    Public Shared ReadOnly Property Param_ID_CLIENTE_CONSUMIDOR_FINAL As Integer
        Get
            Return CInt(Val(ValorDe("ID_CLIENTE_CONSUMIDOR_FINAL")))
        End Get
    End Property
End Class
