' Lets the user tick which perception concepts apply to a card promotion and records the choice as
' row-state changes on the promotion's list. Load ticks each cached concept that has a non-deleted
' promotion row, then shows only the concepts the card's own list also holds. Clicking a row flips
' its tick, and Accept turns the ticks into added, restored, removed or deleted rows.
Imports modEntities
Imports modEstilos
Public Class FrmPromocionPercepciones
    ''' <summary>
    ''' Holds the promotion and card given to the constructor; its card concept list limits which
    ''' concepts the grid shows.
    ''' </summary>
    Dim cls As New ClsTarjeta
    Dim bgsPercepciones As New BindingSource
    Public Sub New(promocion As tarjeta_promocion, tarjeta As tarjeta)
        InitializeComponent()
        cls.TarjetaPromocion = promocion
        cls.Tarjeta = tarjeta
    End Sub
    Private Sub FrmPromocionPercepciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        dgvPercepciones.AutoGenerateColumns = False
        dgvPercepciones.DataSource = bgsPercepciones
        ' Every cached concept is re-marked, so ticks left on this shared list by an earlier
        ' dialog are overwritten; rows in state "D" count as unticked.
        For Each percepcion In ClsEnumerados.Instancia.lst_tarjeta_percepcion
            percepcion.v_seleccionado = cls.TarjetaPromocion.lst_TarjetaPromocionPercepcion.Find(Function(x) x.tarjeta_percepcion_id = percepcion.id And x.EstadoFila <> "D") IsNot Nothing
        Next
        cls.CargarPercepcionesTarjeta()
        ' The rows shown are the cached concepts that Load ticks and btnAceptar reads, not the
        ' copies the card's formulas load.
        bgsPercepciones.DataSource = ClsEnumerados.Instancia.lst_tarjeta_percepcion.FindAll(Function(p) cls.lstTarjetaPercepcion.Exists(Function(x) x.id = p.id))
    End Sub
    Private Sub dgvPercepciones_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPercepciones.CellClick
        ' Header clicks give row -1 and are ignored, as is an empty grid.
        If e.RowIndex < 0 OrElse bgsPercepciones.Position < 0 Then Return
        Dim percepcion As tarjeta_percepcion = CType(bgsPercepciones(bgsPercepciones.Position), tarjeta_percepcion)

        percepcion.v_seleccionado = Not percepcion.v_seleccionado
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        For Each percepcion In ClsEnumerados.Instancia.lst_tarjeta_percepcion
            ' The search ignores state, so a concept with a "D" row is restored rather than added
            ' twice.
            Dim tarjetaPromocionPercepcion = cls.TarjetaPromocion.lst_TarjetaPromocionPercepcion.Find(Function(x) x.tarjeta_percepcion_id = percepcion.id)

            If tarjetaPromocionPercepcion IsNot Nothing Then
                If percepcion.v_seleccionado Then
                    If tarjetaPromocionPercepcion.EstadoFila = "D" Then
                        tarjetaPromocionPercepcion.EstadoFila = Nothing
                    End If
                Else
                    ' A row added since loading ("N") has nothing stored to delete, so it is just
                    ' dropped; rows that were loaded are marked "D" instead.
                    If tarjetaPromocionPercepcion.EstadoFila = "N" Then
                        cls.TarjetaPromocion.lst_TarjetaPromocionPercepcion.Remove(tarjetaPromocionPercepcion)
                    Else
                        tarjetaPromocionPercepcion.EstadoFila = "D"
                    End If
                End If
            Else
                If percepcion.v_seleccionado Then
                    tarjetaPromocionPercepcion = New tarjeta_promocion_percepcion
                    tarjetaPromocionPercepcion.tarjeta_percepcion_id = percepcion.id
                    tarjetaPromocionPercepcion.Tarjeta_promocion = cls.TarjetaPromocion
                    tarjetaPromocionPercepcion.EstadoFila = "N"
                    cls.TarjetaPromocion.lst_TarjetaPromocionPercepcion.Add(tarjetaPromocionPercepcion)
                End If
            End If
        Next
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Closes without touching the promotion's list; the ticks left on the cached concepts are
    ''' reset by the next Load.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
