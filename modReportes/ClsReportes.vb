Imports modEntities

Public Class ClsReportes

    ''' <summary>Shows the ledger entry of a settlement: the libro_diario rows of its proceso.</summary>
    Public Shared Sub reporteOperacionInterna(liq As tarjeta_liquidacion, ses As ClsVariablesSesion)
        Dim conn = ses.getConn()
        ' Each libro_diario row of the proceso, in id order, becomes one report row, and its
        ' cuenta_id is turned into the account description by a separate lookup on the same
        ' connection.
        Dim asiento As New Telerik.Reporting.Report With {
            .DataSource = (From d In libro_diario.FillList("proceso_id = @p0 ORDER BY id", conn, liq.proceso_id)
                           Select Cuenta = cuenta.FillById(d.cuenta_id, conn).descripcion, d.comprobante, d.vencimiento, d.debe, d.haber).ToList()}
        Dim frm As New FrmConsultaReports With {.Text = "Asiento contable - Liquidación Nro " & liq.nro_liquidacion}
        frm.ReportViewer1.Report = asiento
        frm.ReportViewer1.RefreshReport()
        ' The window opens modeless, so the caller carries on at once.
        frm.Show()
    End Sub
End Class
