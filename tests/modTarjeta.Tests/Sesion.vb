Imports System.Reflection
Imports modEntities
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: connects the session as Form1 does with its default settings, names test rows
''' uniquely, and answers the modal windows (message boxes and dialogs) a screen opens while a
''' test drives it.
''' </summary>
Public Module Sesion
    Public ReadOnly Mensajes As New List(Of String)
    Public ReadOnly Respuestas As New Queue(Of Action(Of Form))
    Private WithEvents reloj As Timer
    Private ReadOnly atendidos As New HashSet(Of Form)
    Private ReadOnly vistos As New Dictionary(Of Form, Date)

    Public Sub Conectar()
        ' Screens an earlier test left open would go on reacting to events during this one.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Try
                f.Dispose()
            Catch
            End Try
        Next
        ClsVariablesSesion.DbDomain = "127.0.0.1"
        ClsVariablesSesion.Db = "garsania"
        ClsVariablesSesion.DbUser = "antuansis"
        ClsVariablesSesion.DbPass = "PASSWORD_PLACEHOLDER"
        With ClsVariablesSesion.Instancia
            .Sucursal.FillBysucursal(1, .getConn)
            .Usuario.FillByUsuario(1, .getConn)
            .Empresa.FillByempresa(.Sucursal.empresa_id, .getConn)
        End With
        ' Catalogues cached by an earlier test miss the rows it inserted.
        ClsEnumerados.Instancia = Nothing
        Mensajes.Clear()
        Respuestas.Clear()
        If reloj Is Nothing Then
            reloj = New Timer With {.Interval = 100}
            reloj.Start()
        End If
    End Sub

    Public Function Unico(prefijo As String) As String
        Return prefijo & " " & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
    End Function

    ''' <summary>Lets the screen's queued events run.</summary>
    Public Sub Esperar(Optional ms As Integer = 300)
        Dim fin = Date.Now.AddMilliseconds(ms)
        While Date.Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The text of the last message box shown, or "" when none.</summary>
    Public Function UltimoMensaje() As String
        Return If(Mensajes.Count = 0, "", Mensajes(Mensajes.Count - 1))
    End Function

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse atendidos.Contains(f) Then Continue For
            If Not vistos.ContainsKey(f) Then vistos(f) = Date.Now
            If f.GetType().Name = "MessageBoxForm" Then
                atendidos.Add(f)
                Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Mensajes.Add(If(campo Is Nothing, f.Text, CStr(campo.GetValue(f))))
                Dim boton = f.Controls.OfType(Of Button).OrderBy(Function(b) If(b.DialogResult = DialogResult.Yes OrElse b.DialogResult = DialogResult.OK, 0, 1)).FirstOrDefault()
                ' Answered after the tick returns: Mono's timer does not tick inside a tick.
                f.BeginInvoke(New MethodInvoker(Sub() If boton IsNot Nothing Then boton.PerformClick() Else f.Close()))
            ElseIf Respuestas.Count > 0 Then
                atendidos.Add(f)
                Dim respuesta = Respuestas.Dequeue()
                f.BeginInvoke(New MethodInvoker(Sub() respuesta(f)))
            ElseIf Date.Now - vistos(f) > TimeSpan.FromSeconds(20) Then
                ' A dialog no test answers is closed, so the test fails instead of hanging.
                atendidos.Add(f)
                Mensajes.Add("Sin respuesta: " & f.Name)
                f.BeginInvoke(New MethodInvoker(Sub() f.Close()))
            End If
        Next
    End Sub
End Module
