Imports modEntities

''' <summary>
''' Computes the costs of a coupon of a card's plan for an amount, with the plan's formulas
''' (ClsTarjeta.TestearPlan shows each computed cost).
''' </summary>
Public Class PruebaCalculoCupon
    Dim Cls As New ClsTarjeta

    Private Sub PruebaCalculoCupon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With cbxTarjeta
            .DisplayMember = "nombre"
            .ValueMember = "id"
            .DataSource = ClsEnumerados.Instancia.lst_tarjeta
        End With
    End Sub

    Private Sub cbxTarjeta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTarjeta.SelectedIndexChanged
        Dim tarj As tarjeta = TryCast(cbxTarjeta.SelectedItem, tarjeta)
        With cbxPlan
            .DisplayMember = "plan"
            .ValueMember = "id"
            .DataSource = If(tarj Is Nothing, Nothing, tarj.lst_TarjetaCobro)
        End With
    End Sub

    Private Sub btnCalcular_Click(sender As Object, e As EventArgs) Handles btnCalcular.Click
        If cbxPlan.SelectedItem Is Nothing OrElse Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Seleccione un plan e ingrese un importe.")
            Exit Sub
        End If
        Cls.TestearPlan(cbxPlan.SelectedItem, True, CDec(txtImporte.Text))
    End Sub
End Class
