Imports System.ComponentModel
Imports modFunciones
Imports modEstilos
Imports modEntidad
Imports modEntidades

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmConciliacionTarjetas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form still releases its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' are left alone. components stays Nothing when the form holds no container-owned
            ' components, hence the null check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any handler declared with a Handles clause on these fields follow the field:
    ''' reassigning a field detaches the handlers from the old object and attaches them to the new
    ''' one, so replacing a control at run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents AgregarAcreditacionesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label8 As Label
    ''' <summary>
    ''' Each of these columns is a DataGridViewTextBoxColumn, so its cells are shown and edited as
    ''' text.
    ''' </summary>
    Friend WithEvents colDisponiblesId As DataGridViewTextBoxColumn
    Friend WithEvents fecha As DataGridViewTextBoxColumn
    Friend WithEvents cupon As DataGridViewTextBoxColumn
    Friend WithEvents tarjeta As DataGridViewTextBoxColumn
    Friend WithEvents lote As DataGridViewTextBoxColumn
    Friend WithEvents cuotas As DataGridViewTextBoxColumn
    Friend WithEvents plan As DataGridViewTextBoxColumn
    Friend WithEvents Importe As DataGridViewTextBoxColumn
    Friend WithEvents Promocion As DataGridViewTextBoxColumn
    Friend WithEvents colDispImporteDesc As DataGridViewTextBoxColumn
    Friend WithEvents conciliado As DataGridViewTextBoxColumn
    Friend WithEvents colNetodgvNoConciliados As DataGridViewTextBoxColumn
    ''' <summary>
    ''' A RadioButton is mutually exclusive with the other radio buttons in the same parent
    ''' container, so checking rbtEfectivo unchecks any sibling.
    ''' </summary>
    Friend WithEvents rbtEfectivo As RadioButton
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tabTotales As TabPage
    Friend WithEvents tabvResumen As TabPage
    Friend WithEvents dgvResumenLote As DataGridView
    Friend WithEvents colLoteResumen As DataGridViewTextBoxColumn
    Friend WithEvents colImporteResumen As DataGridViewTextBoxColumn
    Friend WithEvents colGastoPercepcion As DataGridViewTextBoxColumn
    Friend WithEvents colGastoImporte As DataGridViewTextBoxColumn
    Friend WithEvents colIngresoDGV As DataGridViewTextBoxColumn
    ''' <summary>
    ''' A SplitContainer holds two panels divided by a splitter the user can drag, so the space each
    ''' side gets can change at run time.
    ''' </summary>
    Friend WithEvents SplitContainer1 As SplitContainer
    ''' <summary>
    ''' The ErrorProvider only shows an icon and message beside a control after SetError is called
    ''' for it; it does not stop input or closing, so any rule it signals must still be enforced by
    ''' the code that sets it.
    ''' </summary>
    Friend WithEvents erpAdvertencia As ErrorProvider
    Friend WithEvents pnlPagos As Panel
    Friend WithEvents dgvPagos As DataGridView
    Friend WithEvents colPagoImporte As DataGridViewTextBoxColumn
    Friend WithEvents colPagoFormaPago As DataGridViewTextBoxColumn
    Friend WithEvents btnAgregarPago As Button
    ''' <summary>
    ''' One ToolTip component serves the whole form; each control gets its own text through
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label10 As Label
    Friend WithEvents cmsPagos As ContextMenuStrip
    ''' <summary>
    ''' btnModificarPago and btnQuitarPago are ToolStripMenuItem entries, not Buttons, despite their
    ''' prefix, so their Click comes from a menu item.
    ''' </summary>
    Friend WithEvents btnModificarPago As ToolStripMenuItem
    Friend WithEvents btnQuitarPago As ToolStripMenuItem
    ''' <summary>
    ''' DataGridViewTextBoxColumn5 through colNetodgvAConciliar are more text columns declared as a
    ''' separate group.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents colAliquidarId As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents tarjetaALiq As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents planALiq As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents colPromocion As DataGridViewTextBoxColumn
    Friend WithEvents colImporteDesc As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents colNetodgvAConciliar As DataGridViewTextBoxColumn
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label

End Class
