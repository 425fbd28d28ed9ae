' Shows a dialog for editing the expense amounts of one card settlement that belong to a single
' perception. For each matching expense it builds a numeric textbox with a caption label beside
' it. When there is more than one row, it keeps a running total as the user types. On accept, it
' validates every box and writes each value back into the expense object held in that box's Tag.
' The constructor must supply the settlement and perception before Load, because Load reads them
' to build the controls.
Imports System.ComponentModel
Imports modFunciones
Imports modEntities
Imports System.Linq.Expressions

Public Class FrmTarjetaLiquidacionGastos

    Private cls As New ClsTarjeta
    Friend WithEvents lblImporteTotal As Label = New Label
    Public Sub New(tarjetaLiquidacion As modEntities.tarjeta_liquidacion, percepcion As tarjeta_percepcion, Optional ByVal ClsVarSes As modEntities.ClsVariablesSesion = Nothing)

        InitializeComponent()
        ' The shared session instance is replaced only when one is passed; otherwise Load styles
        ' the form with whatever instance already exists.
        If ClsVarSes IsNot Nothing Then modEntities.ClsVariablesSesion.Instancia = ClsVarSes
        cls.TarjetaLiquidacion = tarjetaLiquidacion
        cls.tarjetaPercepcion = percepcion

    End Sub

    Private Sub FrmTarjetaLiquidacionGastos_Load(sender As Object, e As EventArgs) Handles Me.Load
        modEstilos.ClsEstilo.AplicarEstilo(Me, modEntities.ClsVariablesSesion.Instancia)

        gbxPercepciones.Text = "Modificar " & cls.tarjetaPercepcion.descripcion
        CrearControles()

    End Sub

    ''' <summary>
    ''' This handler is attached to each generated textbox. It recomputes the total only when the
    ''' total label was shown, which happens only when there are two or more rows.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs)
        If lblImporteTotal.Visible Then
            ' Only exact TextBox types are summed, so the total label in the same panel is
            ' skipped. A box that is not yet a number counts as 0 while typing.
            lblImporteTotal.Text = spcTodo.Panel2.Controls.Cast(Of Object).Where(Function(c) c.GetType = GetType(TextBox)).Select(Function(c) If(Not IsNumeric(CType(c, TextBox).Text), 0D, CDec(CType(c, TextBox).Text))).Sum.ToString

        End If
    End Sub

    Private Sub txt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' The typed character is swapped for whatever contDecimal returns for this box, so edits
        ' pass through the same numeric filter on every keystroke.
        e.KeyChar = contDecimal(sender, e.KeyChar, False, 2)
    End Sub

    Private Sub txt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        With CType(sender, System.Windows.Forms.TextBox)
            ' CDec cannot convert an empty or non-numeric string, so such a box becomes "0" when
            ' it loses focus.
            If Not IsNumeric(.Text) Then .Text = "0"

        End With

    End Sub

    ''' <summary>
    ''' Rows are stacked from y = 15, and each row advances by the label height plus 10. The label
    ''' is 5 taller than its textbox, so a 20-pixel textbox puts rows at 15, 50, 85.
    ''' </summary>
    Private Sub CrearControles()
        Const hpaso = 10
        Dim ytxt As Integer
        Dim c As Integer = 0
        spcTodo.Panel1.Controls.Clear()
        spcTodo.Panel2.Controls.Clear()
        ytxt = hpaso
        ytxt = ytxt + 5
        lblImporteTotal.Visible = False
        ' Only expenses whose perception id matches the one being edited get a row. ToList takes a
        ' fixed snapshot before the panels are filled.
        For Each tlg As modEntities.tarjeta_liquidacion_gastos In cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastos.Where(Function(g) g.tarjeta_percepcion_id = cls.tarjetaPercepcion.id).ToList
            c = c + 1

            Dim txt As TextBox = New TextBox
            With txt
                .Name = "txt" & tlg.v_formula & tlg.id.ToString
                .Text = tlg.importe
                .Top = ytxt
                ' The Tag keeps the entity itself, so accepting writes straight into it without
                ' looking it up again.
                .Tag = tlg
                AddHandler txt.TextChanged, AddressOf Me.txt_TextChanged
                AddHandler txt.KeyPress, AddressOf txt_KeyPress
                AddHandler txt.Validating, AddressOf Me.txt_Validating
            End With

            spcTodo.Panel2.Controls.Add(txt)

            ' Both panels were just cleared and the total label is added after the loop, so a
            ' count of 1 means this is the first row, which receives focus.
            If spcTodo.Panel2.Controls.Count = 1 Then
                txt.Select()
            End If

            Dim lbl As Label = New Label
            With lbl
                .Name = "lbl" & tlg.v_formula & tlg.id.ToString
                .AutoSize = False
                .AutoEllipsis = True
                .TextAlign = ContentAlignment.TopRight
                .Text = tlg.v_formula & " :"
                .Width = spcTodo.Panel1.Width
                .Height = txt.Height + 5
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                .ForeColor = Color.White
                .Top = txt.Top
            End With
            spcTodo.Panel1.Controls.Add(lbl)
            ytxt = ytxt + (lbl.Height + hpaso)

        Next

        ' With zero or one row, no total is drawn and lblImporteTotal stays hidden.
        If c > 1 Then
            '--- importe total que en todos los casos es un label al final
            Dim lbltotal As Label = New Label
            lbltotal.Name = "lblTotal"
            lbltotal.AutoSize = False
            lbltotal.AutoEllipsis = True
            lbltotal.TextAlign = ContentAlignment.TopRight
            lbltotal.Text = "Total " + cls.tarjetaPercepcion.descripcion + ":"
            lbltotal.Width = spcTodo.Panel1.Width
            lbltotal.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            lbltotal.ForeColor = ColorTranslator.FromOle(RGB(240, 204, 0))
            lbltotal.Top = ytxt

            spcTodo.Panel1.Controls.Add(lbltotal)

            With lblImporteTotal
                ' The starting total comes from the stored amounts, not from the textbox text;
                ' later edits replace it through txt_TextChanged.
                .Text = cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastos.Where(Function(tlg) tlg.tarjeta_percepcion_id = cls.tarjetaPercepcion.id).Select(Function(tlg) tlg.importe).Sum.ToString
                .ForeColor = ColorTranslator.FromOle(RGB(240, 204, 0))
                .Top = ytxt
                .Visible = True
                ' Being a Label, it falls outside the exact-TextBox filter used for summing and
                ' for writing values back.
                spcTodo.Panel2.Controls.Add(lblImporteTotal)

                ytxt = ytxt + (.Height + hpaso)
            End With

        End If

        ' The form grows from its designed height by the stacked content height plus one margin.
        Me.Height = Me.Height + (ytxt + hpaso)

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' ValidateChildren raises Validating on each box, which turns non-numeric text into "0".
        ' This ensures CDec below receives a number.
        If Me.ValidateChildren Then
            For Each c As Object In spcTodo.Panel2.Controls
                If c.GetType = GetType(TextBox) Then
                    ' Amounts reach the entities only here, so cancelling leaves them unchanged.
                    CType(c.tag, modEntities.tarjeta_liquidacion_gastos).importe = CDec(CType(c, TextBox).Text)
                End If
            Next

            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmTarjetaLiquidacionGastos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' Both button handlers ignore their arguments, so passing Nothing is enough to reuse
            ' them from the keyboard.
            Call btnCancelar_Click(Nothing, Nothing)
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            Call btnAceptar_Click(Nothing, Nothing)
        End If
    End Sub

End Class
