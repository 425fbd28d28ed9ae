Imports modEntities

''' <summary>Fills the country → province → locality combos, each bound by id and showing the name.</summary>
Public Class ClsGeografia

    Public Sub FillcbxbyProvincias(cbx As ComboBox, pais As pais)
        Llenar(cbx, provincia.FillList("pais_id = @p0 ORDER BY nombre", Nothing, pais.id))
    End Sub

    Public Sub FillcbxbyLocalidades(cbx As ComboBox, provincia As provincia)
        Llenar(cbx, localidad.FillList("provincia_id = @p0 ORDER BY nombre", Nothing, provincia.id))
    End Sub

    Friend Sub Llenar(cbx As ComboBox, lista As Object)
        cbx.DisplayMember = "nombre"
        cbx.ValueMember = "id"
        cbx.DataSource = lista
    End Sub
End Class
