Imports modEntities

''' <summary>
''' The module's dark theme: dark forms with white text, grids with flat headers, and the named
''' colors the screens ask for. Cell colors are left as each designer set them, because the
''' screens repaint rows back to those colors.
''' </summary>
Public Class ClsEstilo
    Private Shared ReadOnly Fondo As Color = Color.FromArgb(48, 48, 48)
    Private Shared ReadOnly Linea As Color = Color.FromArgb(84, 84, 84)

    Private Shared ReadOnly Colores As New Dictionary(Of String, Color) From {
        {"ColorResaltado2", Color.LightSkyBlue},
        {"SEMAFORO_ROJO", Color.Tomato},
        {"SEMAFORO_VERDE", Color.YellowGreen},
        {"SEMAFORO_NARANJA", Color.Orange},
        {"SEMAFORO_GRIS", Color.DarkGray},
        {"SEMAFORO_AZUL", Color.DeepSkyBlue}}

    Public Shared Sub AplicarEstilo(frm As Form, ses As ClsVariablesSesion)
        frm.BackColor = Fondo
        frm.ForeColor = Color.White
        AplicarControles(frm)
    End Sub

    Private Shared Sub AplicarControles(padre As Control)
        For Each ctrl As Control In padre.Controls
            If TypeOf ctrl Is DataGridView Then AplicarGrilla(DirectCast(ctrl, DataGridView))
            ' Mono sizes a toolbar text box to its text, so an empty one gets no width: the designer
            ' width, which Size gives back once AutoSize is off, becomes its minimum.
            If TypeOf ctrl Is ToolStrip Then
                For Each txt In DirectCast(ctrl, ToolStrip).Items.OfType(Of ToolStripTextBox)()
                    txt.AutoSize = False
                    txt.Control.MinimumSize = New Size(txt.Width, 0)
                Next
            End If
            AplicarControles(ctrl)
        Next
    End Sub

    Private Shared Sub AplicarGrilla(dgv As DataGridView)
        dgv.EnableHeadersVisualStyles = False
        dgv.GridColor = Linea
        For Each estilo In {dgv.ColumnHeadersDefaultCellStyle, dgv.RowHeadersDefaultCellStyle}
            estilo.BackColor = Fondo
            estilo.ForeColor = Color.White
            estilo.SelectionBackColor = Linea
            estilo.SelectionForeColor = Color.White
        Next
        AddHandler dgv.DataSourceChanged, AddressOf EsperarLista
    End Sub

    ''' <summary>
    ''' Mono maps a grid's columns to the data only when the grid's DataSource is set, so a grid bound
    ''' to a BindingSource that has no list yet shows empty cells: it is bound again when the list comes.
    ''' </summary>
    Private Shared Sub EsperarLista(sender As Object, e As EventArgs)
        Dim dgv As DataGridView = sender
        Dim bs = TryCast(dgv.DataSource, BindingSource)
        If bs Is Nothing OrElse bs.DataSource IsNot Nothing Then Return
        Dim reenlazar As EventHandler = Nothing
        reenlazar = Sub()
                        RemoveHandler bs.DataSourceChanged, reenlazar
                        dgv.DataSource = Nothing
                        dgv.DataSource = bs
                    End Sub
        AddHandler bs.DataSourceChanged, reenlazar
    End Sub

    ''' <summary>Sets the property of ctrl to the named theme color; an unknown name leaves it as it was.</summary>
    Public Shared Sub AplicarPropiedad(ctrl As Control, propiedad As String, estilo As String)
        If Colores.ContainsKey(estilo) Then CallByName(ctrl, propiedad, CallType.Set, Colores(estilo))
    End Sub
End Class
