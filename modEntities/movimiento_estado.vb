Imports MySql.Data.MySqlClient

''' <summary>The states a voucher or cheque goes through (tipo, estado), e.g. INGRESO / INGRESO.</summary>
Public Class movimiento_estado
    Inherits ClsTabla(Of movimiento_estado)

    Public Property tipo As String
    Public Property estado As String

    ''' <summary>The id of the state, 0 when it is not in the table.</summary>
    Public Shared Function getIdEstado(tipo As String, estado As String) As Integer
        Return If(FillList("tipo = @p0 AND estado = @p1", Nothing, tipo, estado).FirstOrDefault()?.id, 0)
    End Function
End Class
