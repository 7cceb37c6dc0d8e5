' Sends HTML mail through an SMTP server whose host and credentials are read from the ConfigMail
' table. enviarMail builds the message, reads the first configuration row, sends the message and
' returns True or False. After a failure, the error text is left in the shared sMessage. The
' overload without bCCO forwards to the full one with no blind copy.
Imports System.Net.Mail

Module mail
    ''' <summary>
    ''' These values are column positions in the SELECT of cargarConfigCorreo, so reordering that
    ''' column list means renumbering them.
    ''' </summary>
    Private Enum mailConfig
        id = 0
        servidor = 1
        usuario = 2
        email = 3
        password = 4
    End Enum
    Public sMessage As String

    Public Function cargarConfigCorreo() As DataTable
        Dim sql As String
        sql = "SELECT id, servidor, usuario, email, password"
        sql = sql & " FROM ConfigMail"
        cargarConfigCorreo = myADO.getSQL(sql, myADO.tBDLista.CynoLin)
    End Function

    Function enviarMail(ByVal from As String, ByVal sTo As String, ByVal subject As String, ByVal body As String, Optional ByVal attachment As String = "") As Object
        enviarMail = enviarMail(from, sTo, subject, body, attachment, False)
    End Function
    Function enviarMail(ByVal from As String, ByVal sTo As String, ByVal subject As String, ByVal body As String, ByVal attachment As String, ByVal bCCO As Boolean) As Object
        Dim Message As New MailMessage()
        Dim attach As Attachment
        Dim oDt As DataTable
        '***CONFIGURACION DEL MENSAJE***
        With Message

            .From = New MailAddress(from)
            .To.Clear()
            Dim aMail() As String = sTo.Split(",")
            For i As Integer = 0 To aMail.Length - 1
                .To.Add(aMail(i))
            Next
            ' With bCCO set, the sender receives a blind copy of its own message.
            If bCCO Then .Bcc.Add(from)
            .Subject = subject
            .Body = body
            .IsBodyHtml = True
            .Priority = MailPriority.High
            If attachment <> "" Then
                attach = New Attachment(attachment)
                .Attachments.Add(attach)
            End If

        End With
        '***CONFIGURACION DEL SERVIDOR DE E-MAIL***
        oDt = cargarConfigCorreo()
        Dim Smtp_Server As New SmtpClient
        ' Only row 0 is read. An empty ConfigMail table throws here, before the Try, so that
        ' exception reaches the caller and sMessage is not set.
        Smtp_Server.Host = oDt.Rows(0).Item(mailConfig.servidor)
        Smtp_Server.Credentials = New System.Net.NetworkCredential(CStr(oDt.Rows(0).Item(mailConfig.usuario)), CStr(oDt.Rows(0).Item(mailConfig.password)))

        '***ENVIO DEL MENSAJE***
        Try
            ' Cleared before each send, so sMessage only describes the latest failed call.
            sMessage = ""
            Smtp_Server.Send(Message)

            enviarMail = True
        Catch s As Exception
            sMessage = s.Message
            enviarMail = False
        Finally
            ' The attachments first: that closes the attached file (Mono's MailMessage.Dispose does not).
            Message.Attachments.Dispose()
            Message.Dispose()
            Smtp_Server.Dispose()
        End Try
    End Function
End Module
