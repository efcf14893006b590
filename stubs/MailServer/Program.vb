' Stand-in for the staff's mail server (a server): SMTP on 127.0.0.1:587, where ClassSMTP sends.
' It offers STARTTLS with the certificate that stubs/mailcert makes and refuses mail before it,
' takes AUTH LOGIN with any account once encrypted, and prints each message it is given between
' "MESSAGE FOLLOWS" and "END MESSAGE" lines.
'   MailServer.exe <certificate.pfx>
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates

Module Program
    Sub Main(args As String())
        Dim certificate As New X509Certificate2(args(0), "")
        Dim listener As New TcpListener(IPAddress.Loopback, 587)
        listener.Start()
        Console.WriteLine("listening 127.0.0.1:587")
        While True
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Serve(client.GetStream(), certificate)
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is AuthenticationException
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        End While
    End Sub

    Private Sub Serve(plain As Stream, certificate As X509Certificate2)
        Dim encrypted As Boolean = False
        Dim reader As New StreamReader(plain, Text.Encoding.ASCII)
        Dim writer As New StreamWriter(plain, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
        writer.WriteLine("220 localhost")
        Dim line As String = reader.ReadLine()
        While line IsNot Nothing
            Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
            If verb = "EHLO" OrElse verb = "HELO" Then
                writer.WriteLine("250-localhost")
                writer.WriteLine(If(encrypted, "250 AUTH LOGIN", "250 STARTTLS"))
            ElseIf verb = "STARTTLS" Then
                writer.WriteLine("220 Ready to start TLS")
                Dim tls As New SslStream(plain)
                tls.AuthenticateAsServer(certificate, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12, False)
                reader = New StreamReader(tls, Text.Encoding.ASCII)
                writer = New StreamWriter(tls, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                encrypted = True
            ElseIf verb = "QUIT" Then
                writer.WriteLine("221 Bye")
                Exit Sub
            ElseIf Not encrypted Then
                writer.WriteLine("530 Must issue a STARTTLS command first")
            ElseIf verb = "AUTH" Then
                ' LOGIN: the account, then the password, each asked for in base64.
                writer.WriteLine("334 VXNlcm5hbWU6")
                reader.ReadLine()
                writer.WriteLine("334 UGFzc3dvcmQ6")
                ' Both replies are read and discarded, so any account and password pass, whereas a
                ' real server checks them and answers 535 on failure.
                reader.ReadLine()
                writer.WriteLine("235 Authentication successful")
            ElseIf verb = "DATA" Then
                writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                Console.WriteLine("---------- MESSAGE FOLLOWS ----------")
                line = reader.ReadLine()
                While line IsNot Nothing AndAlso line <> "."
                    Console.WriteLine(If(line.StartsWith(".."), line.Substring(1), line))
                    line = reader.ReadLine()
                End While
                Console.WriteLine("------------ END MESSAGE ------------")
                writer.WriteLine("250 OK")
            Else
                ' Any other command, unknown ones included, gets 250 here, whereas a real SMTP
                ' server answers 500 to a command it does not recognize.
                writer.WriteLine("250 OK")
            End If
            line = reader.ReadLine()
        End While
    End Sub
End Module
