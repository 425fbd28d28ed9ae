Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Base of every entity: one class per table, named as the table. The columns are the public
''' read-write properties of scalar type whose name starts in lowercase (v_ and v + capital are
''' computed values and np + capital are not persisted: never columns). The SQL is written here once for all entities.
''' </summary>
Public MustInherit Class ClsTabla(Of T As {ClsTabla(Of T), New})
    ''' <summary>
    ''' Key column. 0 means the row is not yet in the table: InsertUpdate, CargarHijo and
    ''' CargarLista check for it, and Insert sets it.
    ''' </summary>
    Public Property id As Integer
    ''' <summary>Row state the screens set: "N" new, "U" modified, "D" deleted, "" unchanged.</summary>
    Public Property EstadoFila As String = ""

    ''' <summary>
    ''' A Shared field in a generic class exists once per closed type, so each entity T keeps its
    ''' own cached column list, which Columnas fills.
    ''' </summary>
    Private Shared _columnas As List(Of PropertyInfo)

    Public Shared ReadOnly Property Tabla As String
        Get
            ' The table name is the class name in lowercase, e.g. Convenio maps to `convenio` and
            ' banco_sucursal stays `banco_sucursal`.
            Return GetType(T).Name.ToLower()
        End Get
    End Property

    Public Shared Function Columnas() As List(Of PropertyInfo)
        If _columnas Is Nothing Then
            ' The list is built on the first call and reused afterwards. Insert, Update, FillBy
            ' and Llenar all iterate this same list.
            _columnas = GetType(T).GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(AddressOf EsColumna).ToList()
        End If
        Return _columnas
    End Function

    Private Shared Function EsColumna(p As PropertyInfo) As Boolean
        Dim n As String = p.Name
        ' Only read-write, non-indexed properties qualify, so read-only computed properties such
        ' as vAbierta or AyN drop out before the name tests.
        If Not p.CanRead OrElse Not p.CanWrite OrElse p.GetIndexParameters().Length > 0 Then Return False
        ' A column name starts in lowercase, so EstadoFila and navigations such as Banco are
        ' excluded, and so is any v_ name such as v_Descripcion.
        If Not Char.IsLower(n(0)) OrElse n.StartsWith("v_") Then Return False
        ' Names such as vAbierta are excluded, but valor stays a column because its second letter
        ' is lowercase.
        If n.Length > 1 AndAlso n(0) = "v"c AndAlso Char.IsUpper(n(1)) Then Return False
        ' npCombinable is excluded. nombre passes because it is not np followed by a capital.
        If n.Length > 2 AndAlso n.StartsWith("np") AndAlso Char.IsUpper(n(2)) Then Return False
        ' A Nullable(Of Integer) is judged by Integer. Lists and entity-typed properties fail the
        ' type test and are never columns.
        Dim tipo As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
        Return tipo.IsPrimitive OrElse tipo Is GetType(String) OrElse tipo Is GetType(Decimal) OrElse tipo Is GetType(Date) OrElse tipo Is GetType(Byte())
    End Function

    Private Shared Function Valor(p As PropertyInfo, o As Object) As Object
        Dim v As Object = p.GetValue(o)
        ' Nothing and an unset date (Date.MinValue) are both written as SQL NULL. Because Llenar
        ' skips NULLs, a NULL date reads back as Date.MinValue.
        If v Is Nothing OrElse (TypeOf v Is Date AndAlso CDate(v) = Date.MinValue) Then Return DBNull.Value
        Return v
    End Function

    Protected Shared Function Comando(sql As String, conn As MySqlConnection, trn As MySqlTransaction) As MySqlCommand
        ' When the caller passes Nothing, the session connection and any transaction still open
        ' from IniciarTrn are used, so such writes join that transaction automatically.
        If conn Is Nothing Then conn = ClsVariablesSesion.Instancia.getConn()
        If trn Is Nothing Then trn = ClsVariablesSesion.Instancia.TrnAbierta()
        Return New MySqlCommand(sql, conn, trn)
    End Function

    Public Overridable Function Insert(conn As MySqlConnection, trn As MySqlTransaction) As Integer
        ' id is left out so the database assigns it.
        Dim cols = Columnas().Where(Function(p) p.Name <> "id").ToList()
        Dim sql As String = "INSERT INTO `" & Tabla & "` (" & String.Join(",", cols.Select(Function(p) "`" & p.Name & "`")) &
            ") VALUES (" & String.Join(",", cols.Select(Function(p) "@" & p.Name)) & ")"
        Using cmd = Comando(sql, conn, trn)
            For Each p In cols
                cmd.Parameters.AddWithValue("@" & p.Name, Valor(p, Me))
            Next
            cmd.ExecuteNonQuery()
            ' The generated key is stored in id, so a later InsertUpdate on the same object
            ' updates this row instead of inserting another.
            id = CInt(cmd.LastInsertedId)
        End Using
        Return id
    End Function

    Public Overridable Sub Update(conn As MySqlConnection, trn As MySqlTransaction)
        Dim cols = Columnas().Where(Function(p) p.Name <> "id").ToList()
        ' Every column is rewritten from the object's current values, not only the ones that
        ' changed.
        Dim sql As String = "UPDATE `" & Tabla & "` SET " & String.Join(",", cols.Select(Function(p) "`" & p.Name & "`=@" & p.Name)) & " WHERE id=@id"
        Using cmd = Comando(sql, conn, trn)
            For Each p In cols
                cmd.Parameters.AddWithValue("@" & p.Name, Valor(p, Me))
            Next
            cmd.Parameters.AddWithValue("@id", id)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Overridable Sub Delete(conn As MySqlConnection, trn As MySqlTransaction)
        ' The single value is bound by Ejecutar as @p0.
        Ejecutar("DELETE FROM `" & Tabla & "` WHERE id=@p0", conn, trn, id)
    End Sub

    ''' <summary>Inserts when id = 0, else updates.</summary>
    Public Function InsertUpdate(conn As MySqlConnection, trn As MySqlTransaction) As Integer
        ' id 0 means the row was never saved; after Insert, id holds the new key.
        If id = 0 Then Return Insert(conn, trn)
        Update(conn, trn)
        Return id
    End Function

    Public Shared Sub Ejecutar(sql As String, conn As MySqlConnection, trn As MySqlTransaction, ParamArray valores() As Object)
        Using cmd = Comando(sql, conn, trn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(valores(i), DBNull.Value))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Rows of this table that meet the condition (parameters @p0, @p1, ...).</summary>
    Public Shared Function FillList(condicion As String, conn As MySqlConnection, ParamArray valores() As Object) As List(Of T)
        ' The condition is appended as-is after WHERE, so it may end with ORDER BY or LIMIT, as
        ' callers do. An empty condition returns every row.
        Return FillListBySql("SELECT * FROM `" & Tabla & "`" & If(String.IsNullOrEmpty(condicion), "", " WHERE " & condicion), conn, valores)
    End Function

    Public Shared Function FillListBySql(sql As String, conn As MySqlConnection, ParamArray valores() As Object) As List(Of T)
        Dim lista As New List(Of T)
        ' Passing Nothing for the transaction makes reads run inside an open session transaction
        ' too, so they see its uncommitted writes.
        Using cmd = Comando(sql, conn, Nothing)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(valores(i), DBNull.Value))
            Next
            Using dr = cmd.ExecuteReader()
                While dr.Read()
                    ' New T gives a fresh object per row, which Llenar then fills from the
                    ' reader's current row.
                    Dim o As New T
                    o.Llenar(dr)
                    lista.Add(o)
                End While
            End Using
        End Using
        Return lista
    End Function

    Public Shared Function FillListByIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of T)
        ' Returns early because an empty list would produce "id IN ()", which is not valid SQL.
        If ids Is Nothing OrElse ids.Count = 0 Then Return New List(Of T)
        ' The ids are written as literals after removing duplicates, e.g. {3, 3, 7} becomes id IN
        ' (3,7).
        Return FillList("id IN (" & String.Join(",", ids.Distinct()) & ")", conn)
    End Function

    ''' <summary>The row with that id, or an empty object when there is none.</summary>
    Public Shared Function FillById(id As Integer, conn As MySqlConnection) As T
        ' With no matching row, the result is a new object with id 0 instead of Nothing.
        Return If(FillList("id = @p0", conn, id).FirstOrDefault(), New T)
    End Function

    ''' <summary>Loads this object from the row with that id.</summary>
    Public Sub FillBy(id As Integer, conn As MySqlConnection)
        Dim o As T = FillById(id, conn)
        ' Only columns are copied (id included). Cached navigation objects and lists keep what
        ' they held before.
        For Each p In Columnas()
            p.SetValue(Me, p.GetValue(o))
        Next
    End Sub

    Friend Sub Llenar(dr As MySqlDataReader)
        For i As Integer = 0 To dr.FieldCount - 1
            ' Result columns are matched to properties by name, ignoring case. Columns with no
            ' matching property, such as extra joined columns, are skipped.
            Dim p As PropertyInfo = Columnas().Find(Function(c) c.Name.Equals(dr.GetName(i), StringComparison.OrdinalIgnoreCase))
            ' A NULL leaves the property at its current value, which for a new object is the
            ' type's default.
            If p Is Nothing OrElse dr.IsDBNull(i) Then Continue For
            Dim tipo As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
            ' Converts the provider's value to the property's type, e.g. a 64-bit count into an
            ' Integer property.
            p.SetValue(Me, Convert.ChangeType(dr.GetValue(i), tipo))
        Next
    End Sub

    ''' <summary>Lazy navigation to a parent: loads it by the foreign key on first read; never Nothing.</summary>
    Protected Shared Function Cargar(Of E As {ClsTabla(Of E), New})(ByRef campo As E, fk As Integer) As E
        ' Reloads when nothing is cached, or when the cached parent has a nonzero id different
        ' from fk. Example: cached bank id 3, then banco_id set to 5, so the next read loads id 5.
        ' fk 0 gives an empty object without a query.
        If campo Is Nothing OrElse (fk <> 0 AndAlso campo.id <> 0 AndAlso campo.id <> fk) Then
            campo = If(fk = 0, New E, ClsTabla(Of E).FillById(fk, Nothing))
        End If
        Return campo
    End Function

    ''' <summary>Lazy navigation to the one child row whose column fk holds this row's id; never Nothing.</summary>
    Protected Function CargarHijo(Of E As {ClsTabla(Of E), New})(ByRef campo As E, fk As String) As E
        If campo Is Nothing Then
            ' Only the first matching child is used. A row with id 0 has no children, so no query
            ' is made.
            If id <> 0 Then campo = ClsTabla(Of E).FillList("`" & fk & "` = @p0", Nothing, id).FirstOrDefault()
            ' When nothing is found, the empty object is cached, so later reads do not query
            ' again.
            If campo Is Nothing Then campo = New E
        End If
        Return campo
    End Function

    ''' <summary>Lazy navigation to a child list: loads the rows whose column fk holds this row's id.</summary>
    Protected Function CargarLista(Of E As {ClsTabla(Of E), New})(ByRef campo As List(Of E), fk As String) As List(Of E)
        If campo Is Nothing Then
            ' Loaded once and then cached. Later inserts of children are not seen until the field
            ' is set again.
            campo = If(id = 0, New List(Of E), ClsTabla(Of E).FillList("`" & fk & "` = @p0", Nothing, id))
        End If
        Return campo
    End Function

    Public Function Clone() As T
        ' Shallow copy: the copy shares navigation objects and child lists with the original.
        Return DirectCast(MemberwiseClone(), T)
    End Function

    ''' <summary>A copy that also copies the related objects and lists already loaded.</summary>
    Public Function CloneAll() As T
        ' The dictionary maps each original object to its copy for the whole graph.
        Return DirectCast(Copiar(Me, New Dictionary(Of Object, Object)), T)
    End Function

    Private Shared Function Copiar(o As Object, hechos As Dictionary(Of Object, Object)) As Object
        If o Is Nothing Then Return Nothing
        ' Reusing an existing copy keeps shared references shared and ends cycles, such as a child
        ' that points back to its parent.
        If hechos.ContainsKey(o) Then Return hechos(o)
        Dim tipo As Type = o.GetType()
        If TypeOf o Is IList AndAlso tipo.IsGenericType Then
            Dim l As IList = DirectCast(Activator.CreateInstance(tipo), IList)
            ' The list is registered before its elements are copied, so an element that leads back
            ' to the list finds this copy.
            hechos(o) = l
            For Each elem In DirectCast(o, IList)
                l.Add(Copiar(elem, hechos))
            Next
            Return l
        End If
        ' Strings, dates and any object that is not an entity or generic list are returned as-is,
        ' so the copy shares them.
        If Not EsEntidad(tipo) Then Return o
        Dim c As Object = Activator.CreateInstance(tipo)
        ' Registered before the fields are copied, for the same reason as with lists.
        hechos(o) = c
        ' Copies every instance field, including the backing fields of auto-properties and the
        ' navigation caches such as _Banco.
        For Each f In Campos(tipo)
            f.SetValue(c, Copiar(f.GetValue(o), hechos))
        Next
        Return c
    End Function

    Private Shared Function EsEntidad(tipo As Type) As Boolean
        While tipo IsNot Nothing
            ' Walks the base chain because an entity's own type is not generic; its base
            ' ClsTabla(Of X) is.
            If tipo.IsGenericType AndAlso tipo.GetGenericTypeDefinition() Is GetType(ClsTabla(Of )) Then Return True
            tipo = tipo.BaseType
        End While
        Return False
    End Function

    Private Shared Function Campos(tipo As Type) As List(Of FieldInfo)
        Dim l As New List(Of FieldInfo)
        While tipo IsNot Nothing AndAlso tipo IsNot GetType(Object)
            ' DeclaredOnly takes each level's own fields, so walking up to Object lists every
            ' field exactly once.
            l.AddRange(tipo.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly))
            tipo = tipo.BaseType
        End While
        Return l
    End Function

    ''' <summary>Puts back every value of a copy made with Clone or CloneAll.</summary>
    Public Sub RestaurarDesde(copia As T)
        ' Restores every field declared on T and its bases, including id, EstadoFila and cached
        ' navigations.
        For Each f In Campos(GetType(T))
            f.SetValue(Me, f.GetValue(copia))
        Next
    End Sub
End Class
