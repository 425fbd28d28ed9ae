' Keeps one working card batch (lote), its card payments (coupons) and a cached list of batches,
' and writes them to the database over the session's connection and transaction. The search
' overloads fill lstLote; the filtered overload also remembers its last date range and display
' filter, so a repeated search only re-filters the cached list by posnet. PersistirLote,
' PersistirControl and CerrarLote all act on whatever is in the Lote property, so the batch and
' its coupons must be loaded first. Editing a coupon also rewrites the matching ledger
' (libro_diario) entries and writes a change log.
Imports modEntities
Imports modFunciones

Public Class ClsLote
    Inherits ClsMain
    ''' <summary>
    ''' desAnt, hasAnt and mosAnt hold the last filter used by the filtered BuscarLotes; a call with
    ''' the same values skips the database query.
    ''' </summary>
    Dim desAnt As Date
    Dim hasAnt As Date
    Dim posAnt As Integer
    Dim mosAnt As String 'Mostrar antes


    Dim _PosnetPredet As posnet
    ''' <summary>
    ''' Loaded once, on first read, using the posnet id in application settings; later reads return
    ''' the cached object even if that setting changes.
    ''' </summary>
    Public ReadOnly Property PosnetPredeterminado As posnet
        Get
            If _PosnetPredet Is Nothing Then
                _PosnetPredet = New posnet()
                _PosnetPredet.FillByposnet(My.Settings.idPosnet, getConn)
            End If
            Return _PosnetPredet
        End Get
    End Property

    Dim _lstLote As List(Of lote)
    ''' <summary>
    ''' The getter never returns Nothing: an empty list is created on first access.
    ''' </summary>
    Public Property lstLote As List(Of lote)
        Get
            If _lstLote Is Nothing Then
                _lstLote = New List(Of lote)
            End If
            Return _lstLote
        End Get
        Set(value As List(Of lote))
            _lstLote = value
        End Set
    End Property

    Dim _Lote As lote
    ''' <summary>
    ''' Created empty on first access; the persistence methods below work on whatever batch is held
    ''' here.
    ''' </summary>
    Public Property Lote As lote
        Get
            If _Lote Is Nothing Then
                _Lote = New lote()
            End If
            Return _Lote
        End Get
        Set(value As lote)
            _Lote = value
        End Set
    End Property

    Dim _Posnet As posnet
    Public Property Posnet As posnet
        Get
            If _Posnet Is Nothing Then
                _Posnet = New posnet()
            End If
            Return _Posnet
        End Get
        Set(value As posnet)
            _Posnet = value
        End Set
    End Property

    Dim _PagoTarjeta As pago_tarjeta
    Public Property PagoTarjeta As pago_tarjeta
        Get
            If _PagoTarjeta Is Nothing Then
                _PagoTarjeta = New pago_tarjeta()
            End If
            Return _PagoTarjeta
        End Get
        Set(value As pago_tarjeta)
            _PagoTarjeta = value
        End Set
    End Property

    Public Sub BuscarLotes(desde As Date, hasta As Date)
        ' Replaces the cached list with every batch of the session's company in the date range.
        lstLote = lote.FillListByEmpresa(ClsVariablesSesion.Instancia.Empresa.id, desde, hasta, ClsVariablesSesion.Instancia.getConn)
    End Sub

    Public Sub BuscarLotes(desde As Date, hasta As Date, sucursal As sucursal)
        lstLote = lote.FillListBySucursal(sucursal.id, desde, hasta, ClsVariablesSesion.Instancia.getConn)
    End Sub

    ''' <summary>
    ''' The posnet id is not part of the cache key: after (1/3, 31/3, 5, "X") queries the database,
    ''' a call with (1/3, 31/3, 7, "X") returns the posnet 7 batches from the same cached list
    ''' without a query.
    ''' </summary>
    Public Function BuscarLotes(desde As Date, hasta As Date, posnetId As Integer, mostrar As String, Optional forzarBusqueda As Boolean = False) As List(Of lote)
        If desde <> desAnt Or hasta <> hasAnt Or mostrar <> mosAnt Or forzarBusqueda = True Then
            ' With an open cash operation, the query is limited to that caja and the last flag is
            ' True; otherwise no caja is passed.
            If ClsVariablesSesion.Instancia.CajaOperacion.vAbierta Then
                lstLote = lote.FillListByFilter(ClsVariablesSesion.Instancia.getConn, Nothing, desde, hasta, Nothing, Nothing, mostrar, ClsVariablesSesion.Instancia.CajaOperacion.caja_id, True)
            Else
                lstLote = lote.FillListByFilter(ClsVariablesSesion.Instancia.getConn, Nothing, desde, hasta, Nothing, Nothing, mostrar, Nothing, False)
            End If
            desAnt = desde
            hasAnt = hasta
            mosAnt = mostrar
            posAnt = Nothing
        End If

        ' Filters in memory and returns a new list, so a caller changing the result does not
        ' change lstLote.
        Return (From l In lstLote Where l.posnet_id = posnetId).ToList()
    End Function

    Public Function PersistirLote(_conn As MySql.Data.MySqlClient.MySqlConnection, _trn As MySql.Data.MySqlClient.MySqlTransaction) As Boolean
        Try
            ' The row state decides the statement: "N" inserts and stores the generated id back on
            ' the batch, "U" updates, "D" deletes. Any other state raises an error, so callers
            ' must set the state first, as CerrarLote does.
            Select Case Lote.EstadoFila
                Case "N"c
                    Lote.id = Lote.Insert(_conn, _trn)
                Case "U"c
                    Lote.Update(_conn, _trn)
                Case "D"c
                    Lote.Delete(_conn, _trn)
                Case Else
                    Throw New Exception("No se ha guardado el lote.")
            End Select
            Return True
        Catch ex As Exception
            ' Any failure reaches the caller as an exception with the same message, so the method
            ' returns True or throws and never returns False.
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Sub PersistirControl()
        For Each nPt As pago_tarjeta In Lote.lst_PagosTarjeta
            'SI ES UNA NUEVA ENTRADA EL LOTE HAY QUE CREARLO
            If nPt.lote_id = Nothing Then nPt.lote_id = nPt.Lote_.Insert(getConn, getTrn)

            ' Only coupons marked "U" get their ledger entries rewritten and a change log; the
            ' Update below runs for every coupon whatever its state.
            If nPt.EstadoFila = "U" Then
                ActualizarCuponContable(nPt)
            End If
            nPt.Update(getConn, getTrn)
        Next
    End Sub

    ''' <summary>
    ''' Reloads the stored copy of the coupon, so the old card account and old coupon number can be
    ''' compared with the edited values.
    ''' </summary>
    Private Sub ActualizarCuponContable(pt As pago_tarjeta)
        'Obtenemos el pago anterior para verificar cambios en el cupón
        Dim ptAnterior As New pago_tarjeta
        Call ptAnterior.FillBypago_tarjeta(pt.id, getConn)


        ''''CONTABLE
        Dim ldProcAnt As List(Of libro_diario) = libro_diario.FillListByProceso(pt.Pago.proceso_id, getConn).Where(Function(ld) ld.cuenta_id = ptAnterior.Tarjeta_Cobro.Tarjeta.cuenta_id And ld.comprobante = ptAnterior.v_cuponLote).ToList()
        ' Only when exactly one ledger entry of the payment's process matches the old account and
        ' coupon number is it moved. Zero or several matches leave the ledger untouched, but the
        ' log below is still written.
        If ldProcAnt.Count = 1 Then
            With ldProcAnt.First
                .cuenta_id = pt.Tarjeta_Cobro.Tarjeta.cuenta_id
                .comprobante = pt.v_cuponLote
                .Update(getConn, getTrn)
                For Each tl As transferencia_linea In pt.lst_TransferenciaLinea
                    tl.cuenta_id = pt.Tarjeta_Cobro.Tarjeta.cuenta_id
                    tl.Update(getConn, getTrn)
                    If tl.Transferencia.proceso_id > 0 Then
                        ' In the transfer's own process, entries on the old account are matched by
                        ' creditor amount equal to the coupon amount; the received process below
                        ' matches by v_Importe instead.
                        For Each ld As libro_diario In libro_diario.FillListByProceso(tl.Transferencia.proceso_id, getConn).Where(Function(ldx) ldx.cuenta_id = ptAnterior.Tarjeta_Cobro.Tarjeta.cuenta_id And ldx.v_ImporteAcreedor = pt.importe).ToList()
                            ld.cuenta_id = pt.Tarjeta_Cobro.Tarjeta.cuenta_id
                            ld.Update(getConn, getTrn)
                        Next
                    End If
                    If tl.Transferencia.proceso_recibido_id > 0 Then
                        For Each ld As libro_diario In libro_diario.FillListByProceso(tl.Transferencia.proceso_recibido_id, getConn).Where(Function(ldx) ldx.cuenta_id = ptAnterior.Tarjeta_Cobro.Tarjeta.cuenta_id And ldx.v_Importe = pt.importe).ToList()
                            ld.cuenta_id = pt.Tarjeta_Cobro.Tarjeta.cuenta_id
                            ld.Update(getConn, getTrn)
                        Next
                    End If
                Next
            End With
        End If

        'Se guardan las modificaciones realizadas al cupón.
        Dim diffObj As New ClsDiffObject(ptAnterior, pt)
        ' Records the differences between the stored and edited coupon, keyed by the coupon id.
        Dim lNewLog As log = New log("MODIFICACION CUPON", "pago_tarjeta", pt.id, diffObj.vDiferenciasEnLinea)

        lNewLog.Insert(getConn, getTrn)
    End Sub

    <Obsolete("No debería usarse más ya que ahora existe la clase ClsDiffObject que obtiene las diferencias realizadas.")>
    Public Sub PrepararLogCupones()
        For Each nPt As pago_tarjeta In Lote.lst_PagosTarjeta
            ' Must run before the coupons are edited, because it captures their current
            ' description and card account as the originals.
            nPt.v_descripcionLog = "MODIFICACION CUPON " & nPt.v_cuponLote & ". Tarjeta: " & nPt.Tarjeta_Cobro.Tarjeta.nombre & " " & nPt.Tarjeta_Cobro.plan & ". Fecha: " & nPt.fecha.ToShortDateString() & ". Importe: $" & nPt.Pago.importe.ToString()
            nPt.v_cuentaIdOriginal = nPt.Tarjeta_Cobro.Tarjeta.cuenta_id
        Next
    End Sub

    ''' <summary>
    ''' Marks the batch as updated and saves it, then sets each coupon's due date (vencimiento), and
    ''' that of its ledger entries, to the coupon's collection date (FechadeCobro).
    ''' </summary>
    Public Function CerrarLote() As Boolean
        Dim lsPago As New List(Of pago_tarjeta)
        Dim lstLibroDiario As New List(Of libro_diario)

        Try
            'ACTUALIZO ESTADO DEL LOTE
            Lote.EstadoFila = "U"c
            PersistirLote(ClsVariablesSesion.Instancia.getConn, ClsVariablesSesion.Instancia.getTrn)

            'ACTUALIZO ESTADO DE LOS CUPONES Y SU VENCIMIENTO
            lsPago = Lote.lst_PagosTarjeta
            For Each np As pago_tarjeta In lsPago
                lstLibroDiario = libro_diario.FillListByProceso(np.Pago.proceso_id, ClsVariablesSesion.Instancia.getConn)
                Dim fd As Date = np.FechadeCobro
                ' Only entries posted to the coupon card's account get the new due date; other
                ' entries of the same process keep theirs.
                For Each ld As libro_diario In lstLibroDiario.Where(Function(f) f.cuenta_id = np.Tarjeta_Cobro.Tarjeta.cuenta_id).ToList()
                    ld.vencimiento = fd
                    ld.Update(ClsVariablesSesion.Instancia.getConn, ClsVariablesSesion.Instancia.getTrn)
                Next
                np.vencimiento = fd
                np.Update(ClsVariablesSesion.Instancia.getConn, ClsVariablesSesion.Instancia.getTrn)
            Next

            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function


End Class
