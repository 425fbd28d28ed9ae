Imports MySql.Data.MySqlClient

''' <summary>
''' The session: database settings, the open connection and transaction, and the branch, user,
''' company and cash-box session the module works for.
''' </summary>
Public Class ClsVariablesSesion
    ''' <summary>
    ''' Shared settings read by getConn on every call. Changing any of them makes the next getConn
    ''' build a new connection.
    ''' </summary>
    Public Shared Property Db As String
    Public Shared Property DbDomain As String
    Public Shared Property DbUser As String
    Public Shared Property DbPass As String

    Private Shared _instancia As ClsVariablesSesion
    ''' <summary>
    ''' The getter creates the session on first read. The setter can replace it, and everything then
    ''' reads the new one.
    ''' </summary>
    Public Shared Property Instancia As ClsVariablesSesion
        Get
            If _instancia Is Nothing Then _instancia = New ClsVariablesSesion
            Return _instancia
        End Get
        Set(value As ClsVariablesSesion)
            _instancia = value
        End Set
    End Property

    Private _conn As MySqlConnection
    ''' <summary>
    ''' Connection string _conn was built with; getConn compares against it to detect changed
    ''' settings.
    ''' </summary>
    Private _cadena As String
    ''' <summary>
    ''' Set by IniciarTrn and read by Comando through TrnAbierta.
    ''' </summary>
    Private _trn As MySqlTransaction
    Private _sucursal As sucursal
    Private _usuario As usuario
    Private _empresa As empresa
    Private _cajaOperacion As caja_operacion

    Public Property Sucursal As sucursal
        Get
            ' Never returns Nothing. Until a branch is set, an empty one with id 0 is used, so
            ' queries filter on sucursal 0.
            If _sucursal Is Nothing Then _sucursal = New sucursal
            Return _sucursal
        End Get
        Set(value As sucursal)
            _sucursal = value
        End Set
    End Property

    Public Property Usuario As usuario
        Get
            ' Same pattern as Sucursal: an empty usuario with id 0 until one is set.
            If _usuario Is Nothing Then _usuario = New usuario
            Return _usuario
        End Get
        Set(value As usuario)
            _usuario = value
        End Set
    End Property

    Public Property Empresa As empresa
        Get
            ' Same pattern as Sucursal: an empty empresa with id 0 until one is set.
            If _empresa Is Nothing Then _empresa = New empresa
            Return _empresa
        End Get
        Set(value As empresa)
            _empresa = value
        End Set
    End Property

    ''' <summary>The branch's cash-box session that is still open (the last one when none is).</summary>
    Public Property CajaOperacion As caja_operacion
        Get
            If _cajaOperacion Is Nothing Then
                ' Open sessions sort first because "IS NULL DESC" puts NULL closing dates on top,
                ' then the highest id wins. Example: closed 9, open 5, closed 8 gives 5. The
                ' result stays cached until set, and is empty with id 0 when the branch has none.
                _cajaOperacion = If(caja_operacion.FillList("caja_id IN (SELECT id FROM caja WHERE sucursal_id = @p0) ORDER BY fecha_cierre IS NULL DESC, id DESC", getConn(), Sucursal.id).FirstOrDefault(), New caja_operacion)
            End If
            Return _cajaOperacion
        End Get
        Set(value As caja_operacion)
            _cajaOperacion = value
        End Set
    End Property

    Public ReadOnly Property FechaHoy As Date
        Get
            Return ClsMain.FechaHoy
        End Get
    End Property

    ''' <summary>The connection of the Db* settings, opened on first use and reopened when closed.</summary>
    Public Function getConn() As MySqlConnection
        ' Rebuilt from the shared settings on each call. Zero dates arrive as Date.MinValue, the
        ' value the entities treat as unset.
        Dim cadena As String = String.Format("server={0};database={1};user id={2};password={3};Allow User Variables=true;Convert Zero Datetime=true;SslMode=none;CharSet=utf8mb4",
                                             DbDomain, Db, DbUser, DbPass)
        If _conn Is Nothing OrElse _cadena <> cadena Then
            ' The previous connection is disposed when the settings change, so any transaction on
            ' it is gone.
            If _conn IsNot Nothing Then _conn.Dispose()
            _conn = New MySqlConnection(cadena)
            _cadena = cadena
        End If
        ' A connection that was closed is reopened, so callers always receive an open one.
        If _conn.State <> ConnectionState.Open Then _conn.Open()
        Return _conn
    End Function

    Public Sub IniciarTrn()
        ' Begins on the session connection. Every command built by Comando with no transaction
        ' given joins it until commit or rollback.
        _trn = getConn().BeginTransaction()
    End Sub

    Public Function getTrn() As MySqlTransaction
        ' Returns the field as-is, even after commit or rollback; TrnAbierta filters those out.
        Return _trn
    End Function

    ''' <summary>The transaction IniciarTrn began, while it is neither committed nor rolled back.</summary>
    Public Function TrnAbierta() As MySqlTransaction
        ' A transaction whose Connection is Nothing is treated as finished and dropped, so
        ' commands run without it.
        If _trn IsNot Nothing AndAlso _trn.Connection Is Nothing Then _trn = Nothing
        Return _trn
    End Function
End Class
