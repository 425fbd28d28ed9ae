' Designer-generated half of a Windows Forms form: it releases the designer's component container
' on disposal and declares the grid columns, surcharge controls, menu item and row-colour fields
' that the rest of the class uses.
Imports System.Data.SqlClient
Imports modEntidad.ClsEntidad
Imports modFunciones.FuncionesGrales
Imports modGeografia.ClsGeografia
Imports modPermisos.ClsPermisos
Imports modReportes
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports Telerik.ReportViewer.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTarjeta
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' are left alone.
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
    ''' WithEvents lets any method in the class handle these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents cuenta As DataGridViewTextBoxColumn
    Friend WithEvents colCuit As DataGridViewTextBoxColumn
    Friend WithEvents cbxRecargoServicio As ComboBox
    Friend WithEvents chkRecargo As CheckBox
    Friend WithEvents plan As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents desdeDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents hastaDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents dgvColRecargo As DataGridViewTextBoxColumn
    Friend WithEvents LocalidadDataGridView As DataGridViewTextBoxColumn

    Friend WithEvents tsmi As ToolStripMenuItem
    ''' <summary>
    ''' A Char field starts as Chr(0) until it is assigned.
    ''' </summary>
    Private calculoPor As Char
    'Colores de filas:
    Dim celBackCol As Color
    Dim celForeCol As Color
    Dim celSelBackCol As Color
    Dim celSelForeCol As Color
    ''' <summary>
    ''' Dim at class level declares Private fields, and each colour stays Color.Empty until it is
    ''' set.
    ''' </summary>
    Dim colorRojo, colorVerde, colorNaranja, colorGris As Color
    Dim colorRes2 As Color

End Class
