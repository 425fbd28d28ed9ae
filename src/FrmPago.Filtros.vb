Imports modEntities
Imports modEstilos
Imports modReportes
Imports modCuentas
Imports modFunciones
Imports System.Windows.Forms

Partial Public Class FrmPago
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validity depends on the terminal's locality and the form's payment date; Cls must be set
    ''' first.
    ''' </summary>
    Private Function TarjetaValida(tc As tarjeta_cobro) As Boolean
        Return tc.v_valido(Cls.Posnet.localidad_id, fecha)
    End Function

    Private Function EstaAutorizadoEmpresa(c As Convenio) As Boolean
        Return c.empresa_id = ClsVariablesSesion.Instancia.Empresa.id
    End Function

    ''' <summary>The financing-plan row of the payment's instalments (Accept keeps the count, not the plan's id).</summary>
    Private Function EsPlanDelPago(r As DataGridViewRow) As Boolean
        Return CType(r.DataBoundItem, planes_financiacion).cuota = Cls.Pago.PagoCtaCte.cuotas
    End Function

End Class
