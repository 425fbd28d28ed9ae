Imports MySql.Data.MySqlClient

''' <summary>
''' The catalogues the screens pick from: each list loads its rows on first read and is kept;
''' assigning Nothing empties it, so the next read loads it again.
''' </summary>
Public Class ClsEnumerados
    ''' <summary>
    ''' The members take the default values 0 to 4 in declaration order, so reordering them changes
    ''' the number each name stands for.
    ''' </summary>
    Public Enum Acceso
        Administrador
        Nivel2
        CAJA
        PRIVADO
        propietarios
    End Enum

    ''' <summary>
    ''' One shared instance serves the whole program. Setting Instancia to Nothing drops every
    ''' cached list at once, and the next read creates a fresh instance that reloads each list on
    ''' demand.
    ''' </summary>
    Private Shared _instancia As ClsEnumerados
    Public Shared Property Instancia As ClsEnumerados
        Get
            If _instancia Is Nothing Then _instancia = New ClsEnumerados
            Return _instancia
        End Get
        Set(value As ClsEnumerados)
            _instancia = value
        End Set
    End Property

    Private _Formas_Pago As List(Of forma_pago)
    ''' <summary>
    ''' The getter returns the cached List itself, so a caller that adds or removes items changes
    ''' what every later reader sees.
    ''' </summary>
    Public Property Formas_Pago As List(Of forma_pago)
        Get
            ' An empty condition loads every payment form. Rows added to the table later appear
            ' only after the property is set to Nothing.
            If _Formas_Pago Is Nothing Then _Formas_Pago = forma_pago.FillList("", Nothing)
            Return _Formas_Pago
        End Get
        Set(value As List(Of forma_pago))
            _Formas_Pago = value
        End Set
    End Property

    Private _lst_Banco As List(Of banco)
    Public Property lst_Banco As List(Of banco)
        Get
            ' The leading 1 is a condition that every row meets, so the text can carry just an
            ' ordering: banks by orden, then nombre.
            If _lst_Banco Is Nothing Then _lst_Banco = banco.FillList("1 ORDER BY orden, nombre", Nothing)
            Return _lst_Banco
        End Get
        Set(value As List(Of banco))
            _lst_Banco = value
        End Set
    End Property

    Private _lst_banco_sucursal_cuenta As List(Of banco_sucursal_cuenta)
    Public Property lst_banco_sucursal_cuenta As List(Of banco_sucursal_cuenta)
        Get
            ' Holds all accounts, including those given baja. The active ones are cached
            ' separately below, and each cache is reset on its own.
            If _lst_banco_sucursal_cuenta Is Nothing Then _lst_banco_sucursal_cuenta = banco_sucursal_cuenta.FillList("", Nothing)
            Return _lst_banco_sucursal_cuenta
        End Get
        Set(value As List(Of banco_sucursal_cuenta))
            _lst_banco_sucursal_cuenta = value
        End Set
    End Property

    Private _lstBancoSucursalCuentaActivas As List(Of banco_sucursal_cuenta)
    Public Property lstBancoSucursalCuentaActivas As List(Of banco_sucursal_cuenta)
        Get
            ' IS NOT TRUE keeps rows whose baja is false as well as rows where it is NULL, which a
            ' test for false would drop.
            If _lstBancoSucursalCuentaActivas Is Nothing Then _lstBancoSucursalCuentaActivas = banco_sucursal_cuenta.FillList("baja IS NOT TRUE", Nothing)
            Return _lstBancoSucursalCuentaActivas
        End Get
        Set(value As List(Of banco_sucursal_cuenta))
            _lstBancoSucursalCuentaActivas = value
        End Set
    End Property

    Private _lstCaracteristicaActivas As List(Of caracteristica)
    Public Property lstCaracteristicaActivas As List(Of caracteristica)
        Get
            ' The bare column is the condition, so rows with activo 0 or NULL are left out.
            If _lstCaracteristicaActivas Is Nothing Then _lstCaracteristicaActivas = caracteristica.FillList("activo", Nothing)
            Return _lstCaracteristicaActivas
        End Get
        Set(value As List(Of caracteristica))
            _lstCaracteristicaActivas = value
        End Set
    End Property

    Private _lstCentroCostos As List(Of centro_costo)
    Public Property lstCentroCostos As List(Of centro_costo)
        Get
            ' Every cost centre, unfiltered and unordered; callers sort or filter as they need.
            If _lstCentroCostos Is Nothing Then _lstCentroCostos = centro_costo.FillList("", Nothing)
            Return _lstCentroCostos
        End Get
        Set(value As List(Of centro_costo))
            _lstCentroCostos = value
        End Set
    End Property

    Private _lstConvenios As List(Of Convenio)
    Public Property lstConvenios As List(Of Convenio)
        Get
            If _lstConvenios Is Nothing Then _lstConvenios = Convenio.FillList("", Nothing)
            Return _lstConvenios
        End Get
        Set(value As List(Of Convenio))
            _lstConvenios = value
        End Set
    End Property

    Private _lst_cuenta_digital As List(Of cuenta_digital)
    Public Property lst_cuenta_digital As List(Of cuenta_digital)
        Get
            If _lst_cuenta_digital Is Nothing Then _lst_cuenta_digital = cuenta_digital.FillList("", Nothing)
            Return _lst_cuenta_digital
        End Get
        Set(value As List(Of cuenta_digital))
            _lst_cuenta_digital = value
        End Set
    End Property

    Private _lst_Gasto_tipo As List(Of gasto_tipo)
    Public Property lst_Gasto_tipo As List(Of gasto_tipo)
        Get
            If _lst_Gasto_tipo Is Nothing Then _lst_Gasto_tipo = gasto_tipo.FillList("", Nothing)
            Return _lst_Gasto_tipo
        End Get
        Set(value As List(Of gasto_tipo))
            _lst_Gasto_tipo = value
        End Set
    End Property

    Private _lst_impuesto As List(Of impuesto)
    Public Property lst_impuesto As List(Of impuesto)
        Get
            If _lst_impuesto Is Nothing Then _lst_impuesto = impuesto.FillList("", Nothing)
            Return _lst_impuesto
        End Get
        Set(value As List(Of impuesto))
            _lst_impuesto = value
        End Set
    End Property

    Private _lst_PlanesFinanciacion As List(Of planes_financiacion)
    Public Property lst_PlanesFinanciacion As List(Of planes_financiacion)
        Get
            ' Plans of every company. ClsPago.PlanesFinanciacion filters by the session company
            ' each time it reads them, so this cache need not be reset when the company changes.
            If _lst_PlanesFinanciacion Is Nothing Then _lst_PlanesFinanciacion = planes_financiacion.FillList("", Nothing)
            Return _lst_PlanesFinanciacion
        End Get
        Set(value As List(Of planes_financiacion))
            _lst_PlanesFinanciacion = value
        End Set
    End Property

    Private _lst_Posnet As List(Of posnet)
    Public Property lst_Posnet As List(Of posnet)
        Get
            ' Every posnet of every branch; the next two lists narrow it by session company or
            ' branch.
            If _lst_Posnet Is Nothing Then _lst_Posnet = posnet.FillList("", Nothing)
            Return _lst_Posnet
        End Get
        Set(value As List(Of posnet))
            _lst_Posnet = value
        End Set
    End Property

    Private _lst_PosnetEmpresa As List(Of posnet)
    Public Property lst_PosnetEmpresa As List(Of posnet)
        Get
            ' The session company is read only on the first load. If the session later switches
            ' company, this list keeps the old company's posnets until it is set to Nothing.
            If _lst_PosnetEmpresa Is Nothing Then _lst_PosnetEmpresa = posnet.FillList("sucursal_id IN (SELECT id FROM sucursal WHERE empresa_id = @p0)", Nothing, ClsVariablesSesion.Instancia.Empresa.id)
            Return _lst_PosnetEmpresa
        End Get
        Set(value As List(Of posnet))
            _lst_PosnetEmpresa = value
        End Set
    End Property

    Private _lst_PosnetSucursal As List(Of posnet)
    Public Property lst_PosnetSucursal As List(Of posnet)
        Get
            ' Likewise fixed to the branch that was in the session at first read.
            If _lst_PosnetSucursal Is Nothing Then _lst_PosnetSucursal = posnet.FillList("sucursal_id = @p0", Nothing, ClsVariablesSesion.Instancia.Sucursal.id)
            Return _lst_PosnetSucursal
        End Get
        Set(value As List(Of posnet))
            _lst_PosnetSucursal = value
        End Set
    End Property

    Private _lst_Sucursal As List(Of sucursal)
    Public Property lst_Sucursal As List(Of sucursal)
        Get
            ' Branches of all companies, unordered.
            If _lst_Sucursal Is Nothing Then _lst_Sucursal = sucursal.FillList("", Nothing)
            Return _lst_Sucursal
        End Get
        Set(value As List(Of sucursal))
            _lst_Sucursal = value
        End Set
    End Property

    Private _Paises As List(Of pais)
    Public Property Paises As List(Of pais)
        Get
            ' Same always-true condition as the banks, used only to sort countries by name.
            If _Paises Is Nothing Then _Paises = pais.FillList("1 ORDER BY nombre", Nothing)
            Return _Paises
        End Get
        Set(value As List(Of pais))
            _Paises = value
        End Set
    End Property

    Private _lstRetencion As List(Of retencion)
    Public Property lstRetencion As List(Of retencion)
        Get
            If _lstRetencion Is Nothing Then _lstRetencion = retencion.FillList("", Nothing)
            Return _lstRetencion
        End Get
        Set(value As List(Of retencion))
            _lstRetencion = value
        End Set
    End Property

    Private _lstServicio As List(Of servicio)
    Public Property lstServicio As List(Of servicio)
        Get
            If _lstServicio Is Nothing Then _lstServicio = servicio.FillList("", Nothing)
            Return _lstServicio
        End Get
        Set(value As List(Of servicio))
            _lstServicio = value
        End Set
    End Property

    Private _lst_tarjeta As List(Of tarjeta)
    Public Property lst_tarjeta As List(Of tarjeta)
        Get
            ' All cards, credit and debit alike; lst_Tarjeta_Tipo lists the values their tipo
            ' takes.
            If _lst_tarjeta Is Nothing Then _lst_tarjeta = tarjeta.FillList("", Nothing)
            Return _lst_tarjeta
        End Get
        Set(value As List(Of tarjeta))
            _lst_tarjeta = value
        End Set
    End Property

    Private _lst_tarjeta_cobro As List(Of tarjeta_cobro)
    Public Property lst_tarjeta_cobro As List(Of tarjeta_cobro)
        Get
            If _lst_tarjeta_cobro Is Nothing Then _lst_tarjeta_cobro = tarjeta_cobro.FillList("", Nothing)
            Return _lst_tarjeta_cobro
        End Get
        Set(value As List(Of tarjeta_cobro))
            _lst_tarjeta_cobro = value
        End Set
    End Property

    Private _lst_tarjeta_comercio As List(Of tarjeta_comercio)
    Public Property lst_tarjeta_comercio As List(Of tarjeta_comercio)
        Get
            If _lst_tarjeta_comercio Is Nothing Then _lst_tarjeta_comercio = tarjeta_comercio.FillList("", Nothing)
            Return _lst_tarjeta_comercio
        End Get
        Set(value As List(Of tarjeta_comercio))
            _lst_tarjeta_comercio = value
        End Set
    End Property

    Private _lst_tarjeta_comercio_posnet As List(Of tarjeta_comercio_posnet)
    Public Property lst_tarjeta_comercio_posnet As List(Of tarjeta_comercio_posnet)
        Get
            If _lst_tarjeta_comercio_posnet Is Nothing Then _lst_tarjeta_comercio_posnet = tarjeta_comercio_posnet.FillList("", Nothing)
            Return _lst_tarjeta_comercio_posnet
        End Get
        Set(value As List(Of tarjeta_comercio_posnet))
            _lst_tarjeta_comercio_posnet = value
        End Set
    End Property

    Private _lst_tarjeta_cuenta As List(Of tarjeta_cuenta)
    Public Property lst_tarjeta_cuenta As List(Of tarjeta_cuenta)
        Get
            ' Unfiltered, like most of these caches, so inactive rows are included.
            If _lst_tarjeta_cuenta Is Nothing Then _lst_tarjeta_cuenta = tarjeta_cuenta.FillList("", Nothing)
            Return _lst_tarjeta_cuenta
        End Get
        Set(value As List(Of tarjeta_cuenta))
            _lst_tarjeta_cuenta = value
        End Set
    End Property

    Private _lst_tarjeta_empresa_banco As List(Of tarjeta_banco)
    Public Property lst_tarjeta_empresa_banco As List(Of tarjeta_banco)
        Get
            ' Only rows with no baja value at all are kept. Unlike the IS NOT TRUE test above, any
            ' stored baja excludes the row.
            If _lst_tarjeta_empresa_banco Is Nothing Then _lst_tarjeta_empresa_banco = tarjeta_banco.FillList("baja IS NULL", Nothing)
            Return _lst_tarjeta_empresa_banco
        End Get
        Set(value As List(Of tarjeta_banco))
            _lst_tarjeta_empresa_banco = value
        End Set
    End Property

    Private _lst_tarjeta_percepcion As List(Of tarjeta_percepcion)
    Public Property lst_tarjeta_percepcion As List(Of tarjeta_percepcion)
        Get
            If _lst_tarjeta_percepcion Is Nothing Then _lst_tarjeta_percepcion = tarjeta_percepcion.FillList("", Nothing)
            Return _lst_tarjeta_percepcion
        End Get
        Set(value As List(Of tarjeta_percepcion))
            _lst_tarjeta_percepcion = value
        End Set
    End Property

    Private _lstTarjetaPlastico As List(Of tarjeta_plastico)
    Public Property lstTarjetaPlastico As List(Of tarjeta_plastico)
        Get
            If _lstTarjetaPlastico Is Nothing Then _lstTarjetaPlastico = tarjeta_plastico.FillList("", Nothing)
            Return _lstTarjetaPlastico
        End Get
        Set(value As List(Of tarjeta_plastico))
            _lstTarjetaPlastico = value
        End Set
    End Property

    ''' <summary>Values of tarjeta.tipo.</summary>
    Public ReadOnly Property lst_Tarjeta_Tipo As List(Of String)
        Get
            ' Each read builds a new list, so a caller that changes it does not affect other
            ' readers.
            Return New List(Of String) From {"CREDITO", "DEBITO"}
        End Get
    End Property

    ''' <summary>Values of tarjeta_cobro.tipo: how the collection date of a coupon is computed.</summary>
    Public ReadOnly Property lst_Tarjeta_Cuota_Tipo As List(Of String)
        Get
            Return New List(Of String) From {"DIAS", "FECHA CIERRE"}
        End Get
    End Property

    ''' <summary>Values of tarjeta_percepcion.tipo: charged on each coupon or on the settlement.</summary>
    Public ReadOnly Property lstTipoPercepcion As List(Of String)
        Get
            Return New List(Of String) From {"CUPON", "LIQUIDACION"}
        End Get
    End Property

    ''' <summary>True when cfg_Configuracion holds that property for that form.</summary>
    Public Function tienePropiedadFormulario(formulario As String, propiedad As String) As Boolean
        ' Queries on every call with nothing cached, so a configuration change is seen at once.
        Return cfg_Configuracion.FillList("formulario = @p0 AND propiedad = @p1", Nothing, formulario, propiedad).Any()
    End Function

    Public Function getPrecisionColumn(tabla As String, columna As String) As Integer
        Dim r = DefinicionColumna(tabla, columna)
        ' A NULL precision, as for text or date columns, yields 0.
        Return If(IsDBNull(r("NUMERIC_PRECISION")), 0, CInt(r("NUMERIC_PRECISION")))
    End Function

    Public Function getLengthColumn(tabla As String, columna As String) As Integer
        Dim r = DefinicionColumna(tabla, columna)
        ' The maximum length is read as a Long because it can exceed the Integer range (a LONGTEXT
        ' reports 4294967295). It is capped at Integer.MaxValue before conversion.
        Return If(IsDBNull(r("CHARACTER_MAXIMUM_LENGTH")), 0, CInt(Math.Min(CLng(r("CHARACTER_MAXIMUM_LENGTH")), Integer.MaxValue)))
    End Function

    ''' <summary>The largest value an integer column accepts (at most UInteger.MaxValue).</summary>
    Public Function getMaxInteger(tabla As String, columna As String) As UInteger
        Dim r = DefinicionColumna(tabla, columna)
        ' The array index equals the storage size in bytes: tinyint 1, smallint 2, mediumint 3,
        ' int 4. The empty first element keeps index 0 unused, and any other type gives -1.
        Dim bytes As Integer = Array.IndexOf({"", "tinyint", "smallint", "mediumint", "int"}, CStr(r("DATA_TYPE")))
        ' bigint is 8 bytes and is handled apart from the array.
        If CStr(r("DATA_TYPE")) = "bigint" Then bytes = 8
        ' Signed types lose one bit to the sign. For example, signed int gives 2^31 - 1 =
        ' 2147483647, and unsigned tinyint gives 2^8 - 1 = 255. Types with no byte size use
        ' 10^precision - 1, so a precision of 5 gives 99999.
        Dim max As Double = If(bytes > 0, 2 ^ (8 * bytes - If(CStr(r("COLUMN_TYPE")).Contains("unsigned"), 0, 1)) - 1, 10 ^ getPrecisionColumn(tabla, columna) - 1)
        ' The cap lets unsigned int (4294967295) pass through unchanged while bigint limits, which
        ' exceed UInteger, are reduced to UInteger.MaxValue instead of overflowing CUInt.
        Return CUInt(Math.Min(max, UInteger.MaxValue))
    End Function

    ''' <summary>The row of information_schema.COLUMNS that defines the column in the current database.</summary>
    Private Function DefinicionColumna(tabla As String, columna As String) As DataRow
        ' DATABASE() limits the lookup to the current schema, so same-named tables in other
        ' schemas on the server never match.
        Dim sql As String = "SELECT DATA_TYPE, COLUMN_TYPE, NUMERIC_PRECISION, CHARACTER_MAXIMUM_LENGTH FROM information_schema.COLUMNS " &
                            "WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @tabla AND COLUMN_NAME = @columna"
        Dim dt As New DataTable
        ' The command gets the session connection and the transaction TrnAbierta returns, so it
        ' runs inside that transaction when one is given.
        Using cmd As New MySqlCommand(sql, ClsVariablesSesion.Instancia.getConn(), ClsVariablesSesion.Instancia.TrnAbierta())
            cmd.Parameters.AddWithValue("@tabla", tabla)
            cmd.Parameters.AddWithValue("@columna", columna)
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        ' Rows(0) throws when the column does not exist in the current database, so every caller
        ' must pass an existing table and column.
        Return dt.Rows(0)
    End Function
End Class
