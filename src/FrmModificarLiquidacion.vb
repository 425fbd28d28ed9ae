' Lets the user change a card settlement's number and payment date. The constructor puts the
' session and the settlement into Cls, and Load then copies its current values into both the
' read-only and the editable controls. On accept, after validation and confirmation, the code
' takes a clone as a snapshot and writes the new values with EstadoFila "U". It then runs
' ModificarLiquidacion inside a transaction. On failure it rolls back and restores the edited
' fields from the snapshot, so the in-memory settlement matches what is stored.
Imports modEntities

Public Class FrmModificarLiquidacion

    ''' <summary>
    ''' Holds the settlement being edited and supplies the transaction used when saving.
    ''' </summary>
    Private Cls As New ClsTarjeta
    Private Sub FrmModificarLiquidacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Cls.TarjetaLiquidacion
            Me.txtNroLiqAct.Text = .nro_liquidacion.Trim
            Me.dtpVto.Value = .fechapago

        End With

        ' The new-value fields start as copies of the current ones, so accepting without edits
        ' resubmits the same number and date.
        Me.txtNroLiqNuevo.Text = txtNroLiqAct.Text
        Me.dtpNuevaFechaVto.Value = Me.dtpVto.Value

    End Sub

    Public Sub New(variableSesion As ClsVariablesSesion, TarjetaLiq As tarjeta_liquidacion)
        InitializeComponent()
        ' This replaces the process-wide session instance with the one passed in.
        ClsVariablesSesion.Instancia = variableSesion
        Cls.TarjetaLiquidacion = TarjetaLiq
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim Guardo As Boolean = False
        If Me.ValidateChildren Then
            If Windows.Forms.MessageBox.Show("¿Esta seguro que desea Modificar la Liquidación Nro: " & Me.txtNroLiqAct.Text & "?", "Modificar Liquidación", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The clone is taken before any field is changed, so it keeps the pre-edit values.
                ' ModificarLiquidacion receives it, and the catch block uses it to undo the edits.
                Dim copia_tarjeta_liq As tarjeta_liquidacion = Cls.TarjetaLiquidacion.Clone

                Cls.TarjetaLiquidacion.nro_liquidacion = Me.txtNroLiqNuevo.Text

                With Cls.TarjetaLiquidacion
                    .nro_liquidacion = Me.txtNroLiqNuevo.Text.Trim
                    .fechapago = Me.dtpNuevaFechaVto.Value
                    ' "U" marks the row as updated.
                    .EstadoFila = "U"
                End With

                With Cls
                    ' IniciarTrn must run before gettrn is used. Commit happens only if
                    ' ModificarLiquidacion returns without throwing.
                    .IniciarTrn()

                    Try
                        .ModificarLiquidacion(copia_tarjeta_liq)
                        .gettrn.Commit()
                        Guardo = True
                    Catch ex As Exception
                        .gettrn.Rollback()
                        ' Only the three fields set above are restored, which returns the object
                        ' to its state before the edit.
                        Cls.TarjetaLiquidacion.nro_liquidacion = copia_tarjeta_liq.nro_liquidacion
                        Cls.TarjetaLiquidacion.fechapago = copia_tarjeta_liq.fechapago
                        Cls.TarjetaLiquidacion.EstadoFila = copia_tarjeta_liq.EstadoFila
                        Windows.Forms.MessageBox.Show("Ha ocurrido un error al intentar Guardar la Liquidación." & vbCrLf & ex.Message, "Error Guardar", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    End Try
                End With

                ' Guardo stays False after an error, so the form stays open and the user can
                ' retry.
                If Guardo Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Windows.Forms.MessageBox.Show("La Liquidación se ha Actualizado Correctamente", "Liquidación Actualizada", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                    Me.Close()
                End If
            End If
        End If
    End Sub


    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        If MessageBox.Show("¿Esta seguro que desea salir?", "Salir", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Me.Close()
        Else
            ' Clearing DialogResult stops a modal dialog from closing when the user answers No.
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub txtComprobante1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtNroLiqNuevo.Validating
        ' Whitespace-only input counts as empty. Setting e.Cancel makes ValidateChildren return
        ' False, which blocks the accept path.
        If Me.txtNroLiqNuevo.Text.Trim.Length = 0 Then
            Me.ErrorProvider1.SetError(Me.txtNroLiqNuevo, "Ingrese el Nro. de Liquidación")
            e.Cancel = True
        Else
            Me.ErrorProvider1.SetError(Me.txtNroLiqNuevo, Nothing)
        End If
    End Sub
End Class
