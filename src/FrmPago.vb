' Declares one part of a Windows Forms form class. It holds the disposal override, the control
' fields and the private state fields. Disposal first frees the component container and then
' always hands over to the base form. The controls are WithEvents Friend fields, so Handles
' clauses can bind to them and other code in the assembly can reach them. The private fields hold
' binding sources, flags, a date, selected identifiers and a pago and a gift_card entity.
Imports System.Drawing.Printing
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports System.Runtime.InteropServices
Imports modGeografia.ClsGeografia
Imports modGeografia
Imports modCuentas.ClsPagos
Imports modCuentas
Imports modPermisos
Imports modEntities
Imports modReportes.ReporteRecibos
Imports modEstilos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPago
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own handle is still released.
        Try
            ' The container is only freed on explicit disposal; during finalization disposing is
            ' False and managed objects must not be touched. The Nothing check covers a form that
            ' never created a container.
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
    ''' Because these fields are WithEvents, assigning a new control moves any Handles-bound event
    ''' handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents GBGiftCard As GroupBox
    Friend WithEvents lblCodigoGiftCard As Label
    Friend WithEvents txtCodigoGiftCard As TextBox
    Friend WithEvents btnConsultarGiftCard As Button
    Friend WithEvents lblSaldoGiftCard As Label
    Friend WithEvents dtpValeVencimiento As DateTimePicker
    Friend WithEvents Label17 As Label
    Friend WithEvents lblValeImporteCuo As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents NUDValeCuotas As NumericUpDown
    Friend WithEvents txtValeComprobante As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents cbxConvenio As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtPagueseA As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents GBRetencion As GroupBox
    Friend WithEvents cbxRetencion As ComboBox
    Friend WithEvents txtNroRetencion As TextBox
    Friend WithEvents dtpFechaRetencion As DateTimePicker
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents txtImporteNeto As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents lblImporteRetenido As Label
    Friend WithEvents GBCuentaDigital As GroupBox
    Friend WithEvents cbxCuentaDigital As ComboBox
    Friend WithEvents txtNroCupon As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents lblSaldo As Label
    Friend WithEvents lblRecargo As Label
    Friend WithEvents cbxBancoSucursalCuenta As ComboBox
    Friend WithEvents txtComprobanteCtaCte As TextBox
    Friend WithEvents lblComprobanteCtaCte As Label
    ''' <summary>
    ''' An ErrorProvider shows an error icon beside whichever control it is given an error string
    ''' for, and clears it when that string is empty.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cbxMesPrimerVencimiento As ComboBox
    Friend WithEvents pbxAutorizVencCtaCte As PictureBox
    Friend WithEvents lblLeyendaCC As Label
    Friend WithEvents colPFcuotas As DataGridViewTextBoxColumn
    Friend WithEvents importeDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents colInteres As DataGridViewTextBoxColumn
    Friend WithEvents colVencimiento As DataGridViewTextBoxColumn
    Friend WithEvents GBTranferenciaCruzada As GroupBox
    Friend WithEvents dtpFechaTransCruzada As DateTimePicker
    Friend WithEvents txtNroReferenciaTransCruzada As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents lblNonbreProvDestinatario As Label
    Friend WithEvents btnBuscarProveedor As Button
    Friend WithEvents lblProveedor As Label

    'Comprobantes de pago

    Private PreFactura As Boolean
    Private BSCheque As BindingSource
    Private BSPagoTarjeta As BindingSource
    ''' <summary>
    ''' Boolean fields start as False until assigned.
    ''' </summary>
    Private CuentaCte As Boolean
    ''' <summary>
    ''' Until assigned, this holds DateTime.MinValue, not the current date.
    ''' </summary>
    Private fecha As DateTime
    Private inhabilitarImporte As Boolean
    ''' <summary>
    ''' These Integer identifiers start at 0, so 0 is what they hold before any selection is stored.
    ''' </summary>
    Private BancoIdSeleccionado As Integer
    Private CuotaSeleccionado As Integer
    Private PosnetIdSeleccionado As Integer

    Private pagoBackup As modEntities.pago

#Region "Propiedades"

    Private giftCardConsultada As modEntities.gift_card

#End Region
End Class
