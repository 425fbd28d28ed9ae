' Writes the current financing plan with the insert, update or delete that matches its row state,
' then clears the state and drops the cached plan list.
Imports modEntities
Public Class ClsPlanesFinanciacion
    Inherits ClsMain
    Private _planes_financiacion As planes_financiacion
    Property PlanesFinanciacion As planes_financiacion
        Get
            If _planes_financiacion Is Nothing Then _planes_financiacion = New planes_financiacion
            Return _planes_financiacion
        End Get
        Set(value As planes_financiacion)
            _planes_financiacion = value
        End Set
    End Property

    Sub PreservarPlanesFinanciacion()
        With PlanesFinanciacion
            If .EstadoFila = "N" Then
                .Insert(getConn, gettrn)
            ElseIf .EstadoFila = "U" Then
                .Update(getConn, gettrn)
            ElseIf .EstadoFila = "D" Then
                .Delete(getConn, gettrn)
            End If
            ' Any other state writes nothing. Clearing the state means a repeated call does
            ' nothing until the state is set again.
            .EstadoFila = Nothing
        End With
        clsEnumerados.Instancia.lst_PlanesFinanciacion = Nothing
    End Sub
End Class
