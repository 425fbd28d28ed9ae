' A test form for the program's other screens. The constructor fills the connection fields from
' saved settings. The connect button saves those fields, copies the credentials into
' ClsVariablesSesion, loads the branch, user and company through the session connection, then
' enables GroupBox1. The disconnect button closes that shared connection and disables the group
' again. Every other handler builds a form or dialog and shows it modelessly, some after loading a
' record by a fixed id.
Imports modRecursos
Imports modEntities
Imports modCuentas
Imports modGeografia
Imports MySql.Data.MySqlClient


Public Class Form1


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            'conect to host
            Dim ajs As My.MySettings

            ' Assigning these properties and then calling Save persists them, so the constructor
            ' reads them back on the next start.
            ajs = My.Settings
            ajs.host = txtHost.Text
            ajs.db = txtDb.Text
            ajs.user = txtUser.Text
            ajs.pass = txtPass.Text
            ajs.userID = CInt(nudUsr.Value)
            ajs.sucID = CInt(nudSuc.Value)

            ajs.Save()

            ' These static session values are set before any getConn call that follows.
            ClsVariablesSesion.DbDomain = ajs.host
            ClsVariablesSesion.Db = ajs.db
            ClsVariablesSesion.DbUser = ajs.user
            ClsVariablesSesion.DbPass = ajs.pass


            ' Each Fill call loads one record by id into the session object, using the shared
            ' connection.
            ClsVariablesSesion.Instancia.Sucursal.FillBysucursal(CInt(nudSuc.Value), ClsVariablesSesion.Instancia.getConn) 'sucursal id
            ClsVariablesSesion.Instancia.Usuario.FillByUsuario(CInt(nudUsr.Value), ClsVariablesSesion.Instancia.getConn) 'usuario id
            ' The company id comes from the branch just loaded, so this call must run after the
            ' branch load.
            ClsVariablesSesion.Instancia.Empresa.FillByempresa(ClsVariablesSesion.Instancia.Sucursal.empresa_id, ClsVariablesSesion.Instancia.getConn)

            My.Settings.idPosnet = 1

            ' This line is reached only if every step above succeeds. An exception skips it and
            ' shows a message with the exception text.
            GroupBox1.Enabled = True
        Catch ex As Exception
            ' Save has already run by this point, so the typed values stay stored even when a
            ' later load fails.
            MessageBox.Show("No se pudo abrir la conexion " + ex.Message)
        End Try
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        'close conect
        ClsVariablesSesion.Instancia.getConn.Close()
        ' Disabling the group mirrors the enable that follows a successful connect.
        GroupBox1.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'DIALOGO LOTES
        Dim dlgGLote As DlgLotes
        ' The dialog is opened with fixed arguments: the string "T", Nothing and two False flags.
        dlgGLote = New DlgLotes("T", Nothing, False, False)
        dlgGLote.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'ADM Lote
        Dim posnet1 As posnet
        posnet1 = New posnet

        posnet1.FillByposnet(1, ClsVariablesSesion.Instancia.getConn) 'posnet id = 1

        Dim frmALote As FrmLote
        frmALote = New FrmLote(posnet1)
        frmALote.Show()
    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        'ADM POSNET
        Dim frmAPosnet As FrmPosnet
        frmAPosnet = New FrmPosnet
        frmAPosnet.Show()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        'ADM TARJETA
        Dim frmATarjeta As FrmTarjeta
        frmATarjeta = New FrmTarjeta
        frmATarjeta.Show()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        'TARJETA RESTRICCIONES

        Dim TCuentaRestriccion As tarjeta_cuenta
        ' The restriction form receives a tarjeta_cuenta loaded with the fixed id 5 on the session
        ' connection.
        TCuentaRestriccion = New tarjeta_cuenta
        'creo tarjeta_cuenta
        TCuentaRestriccion.FillBytarjeta_cuenta(5, ClsVariablesSesion.Instancia.getConn)


        Dim frmATarjetaRestriccion As FrmTarjetaRestricciones
        frmATarjetaRestriccion = New FrmTarjetaRestricciones(TCuentaRestriccion)
        frmATarjetaRestriccion.Show()

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        Dim dlgControlCupon As DlgControlCupon
        dlgControlCupon = New DlgControlCupon
        dlgControlCupon.Show()

    End Sub


    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        'Pagos
        Dim frmPagoTarj As New FrmPagoTarjeta
        frmPagoTarj.Show()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        'LIQUIDACION TARJETA
        Dim frmLiquidacion As New FrmConciliacionTarjetas
        frmLiquidacion.Show()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        Dim dlgControlCupon As PruebaCalculoCupon
        dlgControlCupon = New PruebaCalculoCupon
        dlgControlCupon.Show()

    End Sub


    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click


        Dim dlgAdmPercepciones As FrmPercepciones
        dlgAdmPercepciones = New FrmPercepciones
        dlgAdmPercepciones.Show()


    End Sub

    Private Sub btnBilletes_Click(sender As Object, e As EventArgs) Handles btnBilletes.Click
        ' This builds an unsaved payment with forma_pago_id 3 and an amount of 300. Only its
        ' amount and the currency from Forma_pago are passed on.
        Dim p As New pago_prov
        p.forma_pago_id = 3
        p.importe = 300
        ' Forma_pago is read after forma_pago_id has been set above.
        Dim dlgBillete As New DlgBilletes(ClsVariablesSesion.Instancia, p.importe, p.Forma_pago.Moneda)
        dlgBillete.Show()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim PF_ADM As FrmPlanesFinanciacion
        PF_ADM = New FrmPlanesFinanciacion
        PF_ADM.Show()
    End Sub

    Private Sub btnDlgCupon_Click(sender As Object, e As EventArgs) Handles btnDlgCupon.Click
        Dim DlgCupon As DlgCupones
        ' DlgCupones takes five positional arguments: False, Nothing, True, False and False.
        DlgCupon = New DlgCupones(False, Nothing, True, False, False)
        DlgCupon.Show()

    End Sub

    Private Sub btnVerLiquidaciones_Click(sender As Object, e As EventArgs) Handles btnVerLiquidaciones.Click
        Dim formLiq As FrmLiquidaciones
        formLiq = New FrmLiquidaciones
        formLiq.Show()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so that the text boxes and numeric controls exist before
    ''' they are filled.
    ''' </summary>
    Sub New()

        InitializeComponent()

        Dim ajs As My.MySettings
        ajs = My.Settings

        txtHost.Text = ajs.host
        txtDb.Text = ajs.db
        txtUser.Text = ajs.user
        txtPass.Text = ajs.pass
        ' Setting a NumericUpDown Value outside its Minimum–Maximum range throws, so a stored id
        ' beyond the control's range makes construction fail.
        nudUsr.Value = ajs.userID
        nudSuc.Value = ajs.sucID

        ajs = Nothing
    End Sub
End Class
