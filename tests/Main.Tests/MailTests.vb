Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks
Imports Main

''' <summary>
''' J19 settings: mail. The Mail tab of frmConfiguracion saves the ConfigMAIL row and sends the test
''' mail to port 25 of the configured server; here a small SMTP listener on 127.0.0.1:25 takes it.
''' </summary>
Public Class MailTests
    Implements IDisposable

    ' Each test sets the role it runs as; the one it found is put back when it ends.
    Private ReadOnly rolPrevio As Integer = Aplicacion.Rol

    Public Sub Dispose() Implements IDisposable.Dispose
        Aplicacion.Rol = rolPrevio
    End Sub

    ''' <summary>Opens Settings on its Mail tab, as the user does.</summary>
    Private Shared Function AbrirCorreo() As frmConfiguracion
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim config As New frmConfiguracion
        Mensajes(Sub() config.Show())
        config.tbcConfig.SelectedTab = config.tbpCorreo
        Return config
    End Function

    Private Shared Sub Rellenar(config As frmConfiguracion, servidor As String, usuario As String, email As String, password As String)
        config.tbServidor.Text = servidor
        config.tbUsuario.Text = usuario
        config.tbEmail.Text = email
        config.tbPassword.Text = password
        config.tbPassword2.Text = password
    End Sub

    <Fact>
    Public Sub J19_GuardaLaCuentaDeCorreoYRechazaCamposVaciosYContraseñasDistintas()
        Aplicacion.Rol = Aplicacion.roles.administrador
        Dim config = AbrirCorreo()
        Dim marca As String = Now.ToString("HHmmssfff")
        Rellenar(config, "smtp" & marca & ".local", "usuario" & marca, "envio" & marca & "@local", "clave")
        Assert.Equal({LANG.GetTextoLang("sMsgRegAct")}, Mensajes(Sub() config.btGuardar.PerformClick()))

        For Each tb As TextBox In {config.tbServidor, config.tbUsuario, config.tbEmail}
            Dim valor As String = tb.Text
            tb.Text = ""
            Assert.Equal({LANG.GetTextoLang("sMsgCampoVacio")}, Mensajes(Sub() config.btGuardar.PerformClick()))
            tb.Text = valor
        Next
        config.tbServidor.Text = "otro.local"
        config.tbPassword2.Text = "otra"
        Assert.Equal({LANG.GetTextoLang("sMsgPassword")}, Mensajes(Sub() config.btGuardar.PerformClick()))
        config.Close()

        ' Read back: a new Settings window shows the saved row, the refused edits left no trace.
        Dim otra = AbrirCorreo()
        Assert.Equal({"smtp" & marca & ".local", "usuario" & marca, "envio" & marca & "@local", "clave", "clave"},
                     {otra.tbServidor.Text, otra.tbUsuario.Text, otra.tbEmail.Text, otra.tbPassword.Text, otra.tbPassword2.Text})
        otra.Close()

        ' The manager role sees the account read-only and cannot save it.
        Aplicacion.Rol = Aplicacion.roles.gestor
        Dim gestor = AbrirCorreo()
        Assert.True(gestor.tbServidor.ReadOnly And gestor.tbPassword.ReadOnly)
        Assert.False(gestor.btGuardar.Enabled)
        gestor.Close()
    End Sub

    <Fact>
    Public Sub J19_VerificarEnviaElCorreoDePruebaYSinServidorMuestraElError()
        Aplicacion.Rol = Aplicacion.roles.administrador
        Dim config = AbrirCorreo()
        Rellenar(config, "127.0.0.1", "usuario", "remitente@prueba.local", "clave")
        config.tbDestinatario.Text = "destino@prueba.local"

        ' Verify saves the account first, so the mail goes to the server just typed.
        Dim servidor As New TcpListener(IPAddress.Loopback, 25)
        servidor.Start()
        Dim recibido As New List(Of String)
        Dim sesion = Task.Run(Sub() AtenderSmtp(servidor, recibido))
        Dim avisos = Mensajes(Sub() config.btVerificar.PerformClick())
        servidor.Stop()
        Assert.Equal({LANG.GetTextoLang("sMsgEnvioMailOk")}, avisos)
        Assert.True(sesion.Wait(5000))
        Assert.Contains("MAIL FROM:<remitente@prueba.local>", recibido)
        Assert.Contains("RCPT TO:<destino@prueba.local>", recibido)
        Assert.Contains("Subject: " & LANG.GetTextoLang("sMsgSubject"), recibido)

        ' Nothing listens on port 25 now: the box shows the error the send left in sMessage.
        avisos = Mensajes(Sub() config.btVerificar.PerformClick())
        Assert.NotEqual("", mail.sMessage)
        Assert.Equal({mail.sMessage}, avisos)
        config.Close()

        ' A mail with an attachment (the calendar report's) leaves the file free afterwards.
        Dim adjunto As String = Path.GetTempFileName()
        mail.enviarMail("remitente@prueba.local", "destino@prueba.local", "Calendario", "", adjunto)
        Using libre As New FileStream(adjunto, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
        End Using
        File.Delete(adjunto)
    End Sub

    ''' <summary>Answers one SMTP session and keeps every line the client sent.</summary>
    Private Shared Sub AtenderSmtp(servidor As TcpListener, recibido As List(Of String))
        Using cliente = servidor.AcceptTcpClient(), flujo = cliente.GetStream(),
              lector As New StreamReader(flujo), escritor As New StreamWriter(flujo) With {.AutoFlush = True, .NewLine = vbCrLf}
            escritor.WriteLine("220 prueba")
            Dim enDatos As Boolean = False
            Do
                Dim linea As String = lector.ReadLine()
                If linea Is Nothing Then Exit Do
                recibido.Add(linea)
                If enDatos Then
                    If linea = "." Then enDatos = False : escritor.WriteLine("250 recibido")
                ElseIf linea.StartsWith("DATA", StringComparison.OrdinalIgnoreCase) Then
                    enDatos = True : escritor.WriteLine("354 adelante")
                ElseIf linea.StartsWith("QUIT", StringComparison.OrdinalIgnoreCase) Then
                    escritor.WriteLine("221 adios") : Exit Do
                Else
                    escritor.WriteLine("250 ok")
                End If
            Loop
        End Using
    End Sub

End Class
