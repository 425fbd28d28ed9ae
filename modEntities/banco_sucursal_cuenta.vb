Imports MySql.Data.MySqlClient

Public Class banco_sucursal_cuenta
    Inherits ClsTabla(Of banco_sucursal_cuenta)

    Public Property banco_sucursal_id As Integer
    Public Property cuenta_id As Integer
    Public Property empresa_id As Integer
    Public Property tipo As String
    Public Property nro_cuenta As String
    Public Property baja As Boolean

    Private _Banco_sucursal As banco_sucursal
    ''' <summary>
    ''' Never returns Nothing, so the chains in v_Descripcion and vCuentaBancoCorto are safe to
    ''' follow.
    ''' </summary>
    Public Property Banco_sucursal As banco_sucursal
        Get
            Return Cargar(_Banco_sucursal, banco_sucursal_id)
        End Get
        Set(value As banco_sucursal)
            _Banco_sucursal = value
            ' An unsaved branch (id 0) is cached, but banco_sucursal_id keeps its old value.
            If value IsNot Nothing AndAlso value.id <> 0 Then banco_sucursal_id = value.id
        End Set
    End Property

    Private _lstTarjetaPlastico As List(Of tarjeta_plastico)
    Public Property lstTarjetaPlastico As List(Of tarjeta_plastico)
        Get
            ' Cards whose banco_sucursal_cuenta_id equals this id. The list is loaded once and
            ' empty for an unsaved account.
            Return CargarLista(_lstTarjetaPlastico, "banco_sucursal_cuenta_id")
        End Get
        Set(value As List(Of tarjeta_plastico))
            _lstTarjetaPlastico = value
        End Set
    End Property
    ''' <summary>Bank, branch, type and number, leaving out the empty parts.</summary>
    Public ReadOnly Property v_Descripcion As String
        Get
            ' Null and empty parts are both dropped, so an account with no tipo shows bank, branch
            ' and number separated by single spaces.
            Return String.Join(" ", {Banco_sucursal.Banco.nombre, Banco_sucursal.nombre, tipo, nro_cuenta}.Where(Function(x) Not String.IsNullOrEmpty(x)))
        End Get
    End Property

    Public ReadOnly Property vCuentaBancoCorto As String
        Get
            ' The bank is reached through the branch each time, with no filtering, so an empty
            ' bank name leaves a leading space.
            Return Banco_sucursal.Banco.nombre & " " & nro_cuenta
        End Get
    End Property
End Class
