''' <summary>Choice of bank notes of a currency for a cash payment.</summary>
Public Class ClsBilletes
    Private _Moneda As moneda
    Public Property Moneda As moneda
        Get
            If _Moneda Is Nothing Then _Moneda = New moneda
            Return _Moneda
        End Get
        Set(value As moneda)
            _Moneda = value
        End Set
    End Property

    ''' <summary>Notes already taken by other payments, left out of the list.</summary>
    Public Property lstBlackBilletes As List(Of billete)

    Private _lstBillete As List(Of billete)
    Public Property lstBillete As List(Of billete)
        Get
            If _lstBillete Is Nothing Then _lstBillete = New List(Of billete)
            Return _lstBillete
        End Get
        Set(value As List(Of billete))
            _lstBillete = value
        End Set
    End Property

    ''' <summary>Loads the notes of the currency that the session's branch holds.</summary>
    Public Sub CargarListaBilletes(mon As moneda)
        Dim excluidos = If(lstBlackBilletes, New List(Of billete)).Select(Function(b) b.id).ToList
        lstBillete = billete.FillList("moneda_id = @p0 AND sucursal_id = @p1 ORDER BY denominacion, nro_serie", Nothing, mon.id, ClsVariablesSesion.Instancia.Sucursal.id).
            FindAll(Function(b) Not excluidos.Contains(b.id))
    End Sub
End Class
