' Searches the cached posnet list for the session's company, saves a posnet in its own transaction
' with messages to the user, and reports whether a posnet already has coupons, batches or
' merchants.
Imports modEntities
Public Class ClsPosnet
    Inherits ClsMain
    Private _posnet As posnet
    Public Property posnet As posnet
        Get
            If _posnet Is Nothing Then _posnet = New posnet
            Return _posnet
        End Get
        Set(value As posnet)
            _posnet = value
        End Set
    End Property
    Public Function BuscarPosnets(Optional ByVal descripcion As String = "") As List(Of posnet)
        ' Matching is a case-insensitive substring test. An empty description returns every posnet
        ' of the session's company.
        If descripcion.Length > 0 Then
            Return clsEnumerados.Instancia.lst_Posnet.Where(Function(p) p.descripcion.ToLower.Contains(descripcion.ToLower) And
                                                                 p.Sucursal.empresa_id = clsVariablesSesion.Instancia.Empresa.id).ToList

        Else
            Return clsEnumerados.Instancia.lst_Posnet.Where(Function(p) p.Sucursal.empresa_id = clsVariablesSesion.Instancia.Empresa.id).ToList
        End If
    End Function



    Public Function PersistirPosnet() As Boolean
        Try
            ' The transaction is opened and ended here. An unknown row state or any exception
            ' rolls back and returns False; success commits, clears the row state and drops the
            ' cached list.
            IniciarTrn()
            With posnet
                Select Case (.EstadoFila)
                    Case "N"c
                        .Insert(getConn, gettrn)
                    Case "U"c
                        .Update(getConn, gettrn)
                    Case "D"c
                        .Delete(getConn, gettrn)
                    Case Else
                        MessageBox.Show("No se ha guardado el posnet.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        gettrn.Rollback()
                        Return False
                End Select
            End With
            gettrn.Commit()
            posnet.EstadoFila = Nothing
            MessageBox.Show("Se ha guardado el posnet.", "Éxito")
            clsEnumerados.Instancia.lst_Posnet = Nothing
            Return True
        Catch ex As Exception
            gettrn.Rollback()
            MessageBox.Show(ex.Message)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Checks run in order, and the first hit sets the message and returns True, so a posnet with
    ''' both batches and merchants reports batches. strMensaje is left unchanged when False is
    ''' returned.
    ''' </summary>
    Friend Function PosnetTieneOperaciones(ByRef strMensaje As Object) As Boolean
        If modEntities.posnet.TienePagosTarjeta(posnet.id, getConn) Then
            strMensaje = "Existen cupones registrados"
            Return True
        End If
        If posnet.lst_Lote.Any Then
            strMensaje = "Existen lotes registrados"
            Return True
        End If
        If posnet.lst_TarjetaComercioPosnet.Any Then
            strMensaje = "Existen comercios registrados"
            Return True
        End If
        Return False
    End Function


End Class
