Imports MySql.Data.MySqlClient

Public Class caja
    Inherits ClsTabla(Of caja)

    Public Property nombre As String
    Public Property sucursal_id As Integer

    ''' <summary>A branch works with cash-box control when it has a cash box.</summary>
    Public Shared Function UsaControlDeCaja() As Boolean
        Return FillList("sucursal_id = @p0", Nothing, ClsVariablesSesion.Instancia.Sucursal.id).Any()
    End Function
End Class
