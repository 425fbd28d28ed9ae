Imports MySql.Data.MySqlClient

''' <summary>A line of a ledger entry; the lines of one entry share proceso_id.</summary>
Public Class libro_diario
    Inherits ClsTabla(Of libro_diario)

    Public Property comprobante As String
    Public Property conciliado As Boolean
    Public Property cuenta_id As Integer
    Public Property cuota As Integer
    Public Property cuotas As Integer
    Public Property debe As Decimal
    Public Property entidad_id As Integer
    Public Property haber As Decimal
    Public Property moneda_id As Integer
    Public Property proceso_id As Integer
    Public Property sucursal_id As Integer
    Public Property vencimiento As Date

    Public Sub New()
    End Sub

    ''' <summary>sucursalSesion puts the line on the session's branch.</summary>
    Public Sub New(cuentaId As Integer, debe As Decimal, haber As Decimal, conciliado As Boolean, vencimiento As Date, procesoId As Integer,
                   entidadId As Integer, monedaId As Integer, sucursalSesion As Boolean, comprobante As String, Optional cuota As Integer = 0, Optional cuotas As Integer = 0)
        cuenta_id = cuentaId
        Me.debe = debe
        Me.haber = haber
        Me.conciliado = conciliado
        Me.vencimiento = vencimiento
        proceso_id = procesoId
        entidad_id = entidadId
        moneda_id = monedaId
        ' With sucursalSesion False, sucursal_id stays 0; with True it reads the branch of the
        ' current session, which must be set.
        If sucursalSesion Then sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
        Me.comprobante = comprobante
        Me.cuota = cuota
        Me.cuotas = cuotas
    End Sub

    Private _Banco_Conciliacion As banco_conciliacion
    Public Property Banco_Conciliacion As banco_conciliacion
        Get
            ' The linked row is looked up through CargarHijo by its libro_diario_id column
            ' pointing back to this line.
            Return CargarHijo(_Banco_Conciliacion, "libro_diario_id")
        End Get
        Set(value As banco_conciliacion)
            _Banco_Conciliacion = value
        End Set
    End Property

    Private _Proceso As proceso
    Public Property Proceso As proceso
        Get
            ' Loaded through Cargar from proceso_id; the setter syncs proceso_id only for a
            ' non-null process with a nonzero id.
            Return Cargar(_Proceso, proceso_id)
        End Get
        Set(value As proceso)
            _Proceso = value
            If value IsNot Nothing AndAlso value.id <> 0 Then proceso_id = value.id
        End Set
    End Property

    ''' <summary>Debit balance of the line (debe - haber).</summary>
    Public ReadOnly Property v_Importe As Decimal
        Get
            ' For debe 150 and haber 0 this gives 150, and v_ImporteAcreedor gives -150.
            Return debe - haber
        End Get
    End Property

    ''' <summary>Credit balance of the line (haber - debe).</summary>
    Public ReadOnly Property v_ImporteAcreedor As Decimal
        Get
            Return haber - debe
        End Get
    End Property

    Public Shared Function FillListByProceso(procesoId As Integer, conn As MySqlConnection) As List(Of libro_diario)
        Return FillList("proceso_id = @p0", conn, procesoId)
    End Function

    Public Shared Function FillListByProcesoIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of libro_diario)
        ' An empty list returns at once, since joining no ids would build the invalid condition
        ' "proceso_id IN ()".
        If ids.Count = 0 Then Return New List(Of libro_diario)
        ' Ids are integers joined into the SQL text after Distinct, e.g. 4, 7, 4 becomes
        ' "proceso_id IN (4,7)".
        Return FillList("proceso_id IN (" & String.Join(",", ids.Distinct()) & ")", conn)
    End Function

    ''' <summary>Posts the lines that carry an amount; False, with nothing written, when debe and haber differ.</summary>
    Public Shared Function AsientoContable(lst As List(Of libro_diario), conn As MySqlConnection, trn As MySqlTransaction) As Boolean
        ' Zero lines are dropped before Asentar; they add nothing to either sum, so the balance
        ' test is the same, but they are not inserted.
        Return Asentar(lst.FindAll(Function(l) l.debe <> 0 OrElse l.haber <> 0), conn, trn)
    End Function

    ''' <summary>Posts every line, those of zero amount too; False, with nothing written, when debe and haber differ.</summary>
    Public Shared Function AsientoContableTodo(lst As List(Of libro_diario), conn As MySqlConnection, trn As MySqlTransaction) As Boolean
        Return Asentar(lst, conn, trn)
    End Function

    Private Shared Function Asentar(lst As List(Of libro_diario), conn As MySqlConnection, trn As MySqlTransaction) As Boolean
        ' Both sums are rounded to cents before comparing, so debe 100.004 against haber 100
        ' passes; the check comes before any insert, so an unbalanced entry writes nothing.
        If Math.Round(lst.Sum(Function(l) l.debe), 2) <> Math.Round(lst.Sum(Function(l) l.haber), 2) Then Return False
        For Each l In lst
            ' Every line is inserted on the same connection and transaction; if one Insert throws,
            ' the loop stops and the earlier inserts stay pending in trn for the caller to commit
            ' or roll back.
            l.Insert(conn, trn)
        Next
        Return True
    End Function
End Class
