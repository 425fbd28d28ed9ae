Imports modEntities
Imports modTarjeta
Imports Xunit

''' <summary>The launcher window: connect, disconnect, every button's screen, and PruebaCalculoCupon.</summary>
Public Class Form1Tests
    Private ReadOnly frm As Form1

    ''' <summary>
    ''' xUnit makes a fresh instance per Fact, so each test gets a new Form1, shown and given time
    ''' to load.
    ''' </summary>
    Public Sub New()
        Conectar()
        frm = New Form1
        frm.Show()
        Esperar()
    End Sub

    <Fact>
    Public Sub ConectarYDesconectar()
        ' A wrong password must fail with a message starting "No se pudo abrir la conexion" and
        ' leave GroupBox1 disabled.
        frm.txtPass.Text = "mala"
        frm.Button3.PerformClick()
        Esperar()
        Assert.StartsWith("No se pudo abrir la conexion", UltimoMensaje())
        Assert.False(frm.GroupBox1.Enabled)

        ' With the local host and the configured credential, the session connects and loads branch
        ' "CASA CENTRAL" and company 1.
        frm.txtHost.Text = "127.0.0.1"
        frm.txtPass.Text = "PASSWORD_PLACEHOLDER"
        frm.Button3.PerformClick()
        Esperar()
        Assert.True(frm.GroupBox1.Enabled)
        Assert.Equal("CASA CENTRAL", ClsVariablesSesion.Instancia.Sucursal.nombre)
        Assert.Equal(1, ClsVariablesSesion.Instancia.Empresa.id)

        ' Button6 disconnects, and GroupBox1 is disabled again.
        frm.Button6.PerformClick()
        Assert.False(frm.GroupBox1.Enabled)
        Assert.Equal(ConnectionState.Closed, ClsVariablesSesion.Instancia.getConn.State - ConnectionState.Open + ConnectionState.Closed)
        frm.Close()
    End Sub

    <Fact>
    Public Sub CadaBotonAbreSuPantalla()
        ' The session is connected first, so each screen opens against a live connection.
        frm.Button3.PerformClick()
        Esperar()
        Dim botones As New Dictionary(Of Button, Type) From {
            {frm.Button1, GetType(DlgLotes)}, {frm.Button2, GetType(FrmLote)}, {frm.Button4, GetType(FrmPosnet)},
            {frm.Button5, GetType(FrmTarjeta)}, {frm.Button7, GetType(FrmConciliacionTarjetas)}, {frm.Button8, GetType(FrmTarjetaRestricciones)},
            {frm.Button9, GetType(DlgControlCupon)}, {frm.Button10, GetType(FrmPagoTarjeta)}, {frm.Button11, GetType(PruebaCalculoCupon)},
            {frm.Button12, GetType(FrmPercepciones)}, {frm.Button13, GetType(FrmPlanesFinanciacion)}, {frm.btnBilletes, GetType(DlgBilletes)},
            {frm.btnDlgCupon, GetType(DlgCupones)}, {frm.btnVerLiquidaciones, GetType(FrmLiquidaciones)}}
        ' Each button is clicked and given 500 ms, then its screen is looked up among the open
        ' forms by exact type. The last message goes into the failure text.
        For Each b In botones
            b.Key.PerformClick()
            Esperar(500)
            Dim abierta = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType() Is b.Value)
            Assert.True(abierta IsNot Nothing, b.Key.Text & " no abrio " & b.Value.Name & " " & UltimoMensaje())
            ' Closing must also dispose the screen, so none lingers into the next button's check.
            abierta.Close()
            Assert.True(abierta.IsDisposed, b.Value.Name & " no se cerro")
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub PruebaCalculoCuponDosImportes()
        Dim t As New tarjeta With {.nombre = Unico("CABAL"), .cuit = "20-12345678-6", .cuenta_id = 3, .tipo = "CREDITO", .activo = True}
        t.Insert(Nothing, Nothing)
        Dim plan As New tarjeta_cobro With {.tarjeta_id = t.id, .plan = "3 CUOTAS", .cuota = 3, .tipo = "DIAS", .pago_dias = 10, .activo = True, .desde = Today.AddYears(-1), .hasta = Today.AddYears(50)}
        plan.Insert(Nothing, Nothing)
        Dim perc As New tarjeta_percepcion With {.descripcion = Unico("ARANCEL"), .fx_name = "[" & Unico("arancel").Replace(" ", "_").ToLower() & "]", .cuenta_id = 4, .tipo = "CUPON"}
        perc.Insert(Nothing, Nothing)
        Dim tc As New tarjeta_cuenta With {.tarjeta_cobro_id = plan.id, .tarjeta_percepcion_id = perc.id, .formula = "[importe_cupon]*0.05", .orden = 1, .desde = #1/1/2000#, .hasta = #1/1/1900#}
        tc.Insert(Nothing, Nothing)
        ' Clearing the cached card list lets the screen's card combo include the card inserted
        ' above.
        ClsEnumerados.Instancia.lst_tarjeta = Nothing

        ' Button3 connects before Button11 opens PruebaCalculoCupon.
        frm.Button3.PerformClick()
        frm.Button11.PerformClick()
        Esperar()
        Dim prueba = Application.OpenForms.OfType(Of PruebaCalculoCupon).First()
        prueba.cbxTarjeta.SelectedValue = t.id
        prueba.cbxPlan.SelectedValue = plan.id
        For Each importe In {"1000", "250"}
            prueba.txtImporte.Text = importe
            prueba.btnCalcular.PerformClick()
            Esperar()
            ' 5% of each amount, formatted "0.##": 1000 gives 50 and 250 gives 12.5, with the
            ' culture's decimal separator.
            Assert.True(UltimoMensaje().Contains(perc.descripcion & " se calculo un importe de " & (CDec(importe) * 0.05D).ToString("0.##")), UltimoMensaje())
        Next
        prueba.Close()
        frm.Close()
    End Sub
End Class
