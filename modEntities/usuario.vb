Imports MySql.Data.MySqlClient

Public Class usuario
    Inherits ClsTabla(Of usuario)

    Public Property entidad_id As Integer
    Public Property apellido As String
    Public Property nombre As String
    Public Property clave As String

    Public Sub FillByUsuario(id As Integer, conn As MySqlConnection)
        FillBy(id, conn)
    End Sub

    Public ReadOnly Property v_AyN As String
        Get
            Return Trim(apellido & " " & nombre)
        End Get
    End Property

    ''' <summary>
    ''' Whether the user may work with the cash: always when the branch has no cash-box control,
    ''' otherwise only with the branch's cash box open (and, with delDia, opened today). Says why when not.
    ''' </summary>
    Public Function CajaValida(Optional delDia As Boolean = False) As Boolean
        If Not caja.UsaControlDeCaja() Then Return True
        Dim op As caja_operacion = ClsVariablesSesion.Instancia.CajaOperacion
        If Not op.vAbierta Then
            MessageBox.Show("La caja está cerrada. Abra la caja para continuar.", "Caja", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If delDia AndAlso op.fecha_apertura.Date <> ClsMain.FechaHoy Then
            MessageBox.Show("La caja abierta es del " & op.fecha_apertura.ToShortDateString() & ". Ciérrela y abra la del día.", "Caja", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function
End Class
