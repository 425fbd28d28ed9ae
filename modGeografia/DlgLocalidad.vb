Imports modEntities

''' <summary>
''' Picks a locality through its country and province. It opens on the locality of the session's
''' branch; on OK the chosen localidad is returned in Tag.
''' </summary>
Public Class DlgLocalidad
    Private ReadOnly geo As New ClsGeografia
    Private ReadOnly ses As ClsVariablesSesion

    Public Sub New(ses As ClsVariablesSesion)
        InitializeComponent()
        Me.ses = ses
    End Sub

    Private Sub DlgLocalidad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        geo.Llenar(cbxPais, pais.FillListBySql("SELECT * FROM pais ORDER BY nombre", Nothing))
        Dim loc As localidad = localidad.FillById(ses.Sucursal.localidad_id, Nothing)
        If loc.id = 0 Then Exit Sub
        ' Country, then province, then locality: each selection refills the next combo.
        cbxPais.SelectedValue = loc.Provincia.pais_id
        cbxProvincia.SelectedValue = loc.provincia_id
        cbxLocalidad.SelectedValue = loc.id
    End Sub

    Private Sub cbxPais_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxPais.SelectedIndexChanged
        If cbxPais.SelectedItem Is Nothing Then
            cbxProvincia.DataSource = Nothing
        Else
            geo.FillcbxbyProvincias(cbxProvincia, cbxPais.SelectedItem)
        End If
    End Sub

    Private Sub cbxProvincia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxProvincia.SelectedIndexChanged
        If cbxProvincia.SelectedItem Is Nothing Then
            cbxLocalidad.DataSource = Nothing
        Else
            geo.FillcbxbyLocalidades(cbxLocalidad, cbxProvincia.SelectedItem)
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If cbxLocalidad.SelectedItem Is Nothing Then
            MessageBox.Show("Seleccione una localidad.")
            Exit Sub
        End If
        Tag = cbxLocalidad.SelectedItem
        DialogResult = DialogResult.OK
    End Sub
End Class
