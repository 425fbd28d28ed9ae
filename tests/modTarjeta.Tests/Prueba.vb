Imports Xunit
Public Class Prueba
    <Fact>
    Public Sub Formula()
        Assert.Equal(3.5, New modTarjeta.ExpressionEngine().EvaluateNumericExpression("2 * (3 + 4) / 4"))
    End Sub
End Class
