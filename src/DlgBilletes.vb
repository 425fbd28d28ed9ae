' Lets the user pick banknotes of one currency from a grid and returns them in the form's Tag with
' an OK result. Load styles the form, fills the grid through cargargrilla, then marks any
' preselected notes. A serial-number box filters the bound list. Each selection change compares
' the running total with the limit, and Accept and double-click share one path that enforces it.
Imports modEstilos
Imports modEntities
Public Class DlgBilletes
    Private cls As New ClsBilletes
    Private bgsBilletes As New BindingSource
    Private Limite As Decimal
    Private lstSeleccion As List(Of billete)
    Public Sub New(clsVarSes As ClsVariablesSesion, Optional ImporteLimite As Decimal = 0, Optional Mon As moneda = Nothing, Optional lstBlackList As List(Of billete) = Nothing)
        InitializeComponent()
        ' The shared session instance is replaced by the one passed in; the second constructor
        ' passes the current instance, so it stays unchanged there.
        ClsVariablesSesion.Instancia = clsVarSes
        cls.Moneda = Mon
        Limite = ImporteLimite 'importeaComprar
        cls.lstBlackBilletes = lstBlackList

    End Sub
    ''' <summary>FrmPago's call: the payment's notes come selected. Change (vuelto) and the last flag choose nothing different here.</summary>
    Public Sub New(Mon As moneda, ImporteLimite As Decimal, lstBilletes As List(Of billete), vuelto As Boolean, lstBlackList As List(Of billete), soloLectura As Boolean)
        Me.New(ClsVariablesSesion.Instancia, ImporteLimite, Mon, lstBlackList)
        ' Set after the chained constructor runs; Load reads it to preselect rows.
        lstSeleccion = lstBilletes
    End Sub
    Private Sub DlgBilletes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvBilletes.AutoGenerateColumns = False
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        dgvBilletes.DataSource = bgsBilletes
        cargargrilla()
        If lstSeleccion IsNot Nothing Then
            dgvBilletes.ClearSelection()
            For Each row As DataGridViewRow In dgvBilletes.Rows
                ' Rows are matched by id rather than object identity, so notes from the freshly
                ' loaded list still match the caller's instances.
                row.Selected = lstSeleccion.Exists(Function(b) b.id = DirectCast(row.DataBoundItem, billete).id)
            Next
        End If
    End Sub
    Public Sub cargargrilla()
        cls.CargarListaBilletes(cls.Moneda)
        bgsBilletes.DataSource = cls.lstBillete
        bgsBilletes.ResetBindings(False)
    End Sub

    Public Function billeteseleccionado() As billete
        ' Position is -1 when the bound list is empty, so Nothing is returned instead.
        If bgsBilletes.Position <> -1 Then
            Return bgsBilletes.Item(bgsBilletes.Position)
        Else
            Return Nothing
        End If
    End Function

    Private Sub dgvBilletes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBilletes.CellDoubleClick
        btnAceptar_Click(sender, e)
    End Sub

    Private Sub txtNSerie_TextChanged(sender As Object, e As EventArgs) Handles txtNSerie.TextChanged
        If txtNSerie.Text <> "" Then
            ' The match is a case-insensitive substring test, and the filtered copy replaces the
            ' data source; clearing the box rebinds the full list.
            bgsBilletes.DataSource = cls.lstBillete.Where(Function(b) b.nro_serie.ToLower().Contains(txtNSerie.Text.ToLower())).ToList()
        Else
            bgsBilletes.DataSource = cls.lstBillete
        End If
    End Sub

    Private Sub dgvBilletes_SelectionChanged(sender As Object, e As EventArgs) Handles dgvBilletes.SelectionChanged
        Dim tot = TotalSeleccion()
        lblTot.Text = tot.ToString("0.00")
        ' The total turns green only on an exact match: with a limit of 100, 50+50 is green while
        ' 50+20 stays red.
        If tot = Limite Then
            lblTot.ForeColor = Color.Green
        Else
            lblTot.ForeColor = Color.Red
        End If
    End Sub

    Private Function TotalSeleccion() As Decimal
        Dim Total As Decimal = 0
        For Each row As DataGridViewRow In dgvBilletes.SelectedRows
            Total += CDec(DirectCast(row.DataBoundItem, billete).denominacion)
        Next
        Return Total
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Totals below the limit are accepted too: with a limit of 100, 50+20 returns 70, while
        ' 50+100 shows the message. With no row selected, nothing happens and the dialog stays
        ' open.
        If TotalSeleccion() <= Limite Then
            If dgvBilletes.SelectedRows.Count >= 1 Then
                Dim lstSeleccionados As New List(Of billete)

                For Each row As DataGridViewRow In dgvBilletes.SelectedRows
                    lstSeleccionados.Add(DirectCast(row.DataBoundItem, billete))
                Next

                ' Callers read the chosen notes from Tag after the OK result.
                Me.Tag = lstSeleccionados

                Me.DialogResult = DialogResult.OK
                Close()
            End If
        Else
            MessageBox.Show("El total no puede ser superior a: " & Limite)
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
