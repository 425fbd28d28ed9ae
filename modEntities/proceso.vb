Imports MySql.Data.MySqlClient

''' <summary>An operation that groups the ledger lines, payments and movements it writes.</summary>
Public Class proceso
    Inherits ClsTabla(Of proceso)

    Public Property comprobante As String
    Public Property observacion As String
    Public Property fechahora As Date
    Public Property proceso_cat_id As Integer
    Public Property sucursal_id As Integer

    Public Sub New()
    End Sub

    Public Sub New(procesoCatId As Integer)
        proceso_cat_id = procesoCatId
        fechahora = ClsMain.FechaHora
        sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
    End Sub

    ''' <summary>
    ''' descripcion names the category; a category not yet in the table is left new (id 0) in
    ''' Proceso_cat, for the caller to insert.
    ''' </summary>
    Public Sub New(descripcion As String, comprobante As String, observacion As String)
        Me.New(0)
        Proceso_cat = If(proceso_cat.FillList("descripcion = @p0", Nothing, descripcion).FirstOrDefault(), New proceso_cat With {.descripcion = descripcion})
        Me.comprobante = comprobante
        Me.observacion = observacion
    End Sub

    Private _Proceso_cat As proceso_cat
    Public Property Proceso_cat As proceso_cat
        Get
            Return Cargar(_Proceso_cat, proceso_cat_id)
        End Get
        Set(value As proceso_cat)
            _Proceso_cat = value
            If value IsNot Nothing AndAlso value.id <> 0 Then proceso_cat_id = value.id
        End Set
    End Property

    Private _lst_libro_diario As List(Of libro_diario)
    Public Property lst_libro_diario As List(Of libro_diario)
        Get
            Return CargarLista(_lst_libro_diario, "proceso_id")
        End Get
        Set(value As List(Of libro_diario))
            _lst_libro_diario = value
        End Set
    End Property

    Public Shared Function FillListByProcesoIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of proceso)
        Return FillListByIds(ids, conn)
    End Function

    ''' <summary>
    ''' The adjustment entries ("ASIENTO DE AJUSTE") that adjusted those processes: an adjustment
    ''' line repeats the account and comprobante of the line it adjusts.
    ''' </summary>
    Public Shared Function FillListByProcesosAjustadosIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of proceso)
        If ids.Count = 0 Then Return New List(Of proceso)
        Dim lista As String = String.Join(",", ids.Distinct())
        Return FillList("id NOT IN (" & lista & ") AND proceso_cat_id IN (SELECT id FROM proceso_cat WHERE descripcion = 'ASIENTO DE AJUSTE') " &
                        "AND EXISTS (SELECT 1 FROM libro_diario a JOIN libro_diario o ON o.cuenta_id = a.cuenta_id AND o.comprobante = a.comprobante " &
                        "WHERE a.proceso_id = proceso.id AND o.proceso_id IN (" & lista & "))", conn)
    End Function
End Class
