Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Test helper: runs the mail stand-in (stubs/MailServer, built beside the tests, with the
''' certificate of stubs/mailcert) on 127.0.0.1:587 (the port ClassSMTP uses; SMTP.inf names the
''' host) until disposed, and reads back the messages it printed.
''' </summary>
Friend Class MailStandIn
    Implements IDisposable
    ''' <summary>
    ''' The server process. Dispose kills it.
    ''' </summary>
    Private ReadOnly mmProcess As Process
    ''' <summary>
    ''' The output handler runs on another thread while Messages reads, so every access is locked.
    ''' </summary>
    Private ReadOnly mmOutput As New StringBuilder

    Public Structure MAIL
        Public [To] As String
        Public Subject As String
        Public Body As String
    End Structure

    Public Sub New()
        ' Climbs four folders up from the test output folder to reach the certificate.
        Dim pfx As String = IO.Path.Combine(Ui.Folder, "..", "..", "..", "..", "stubs", "MailServer", "bin", "mail.pfx")
        ' Runs the server under mono. Both paths are wrapped in quotes so spaces in them survive.
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(Ui.Folder, "MailServer.exe") & """ """ & pfx & """")
        info.UseShellExecute = False
        ' Redirecting output requires UseShellExecute to be False.
        info.RedirectStandardOutput = True
        mmProcess = New Process With {.StartInfo = info}
        AddHandler mmProcess.OutputDataReceived, Sub(s, e)
                                                     SyncLock mmOutput
                                                         ' e.Data is Nothing when the stream ends, and
                                                         ' AppendLine then adds just a line break.
                                                         mmOutput.AppendLine(e.Data)
                                                     End SyncLock
                                                 End Sub
        mmProcess.Start()
        ' Asynchronous line reading can begin only after Start.
        mmProcess.BeginOutputReadLine()
        ' Polls port 587 every 100 ms for up to 10 s until a connection succeeds. The probe is
        ' closed at once.
        Dim until As Date = Now.AddSeconds(10)
        While Now < until
            Try
                Using probe As New Net.Sockets.TcpClient("127.0.0.1", 587)
                End Using
                Exit While
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        End While
    End Sub

    ''' <summary>The messages received so far, with subject and body decoded.</summary>
    Public Function Messages() As List(Of MAIL)
        Dim text As String
        SyncLock mmOutput
            ' Takes a snapshot under the lock and parses it outside, so the output handler is not
            ' blocked during the regex work.
            text = mmOutput.ToString
        End SyncLock
        Dim found As New List(Of MAIL)
        ' Singleline lets . cross lines, and the lazy groups stop each match at its own END
        ' MESSAGE. The head runs up to the first blank line and the body follows it.
        For Each m As Match In Regex.Matches(text, "MESSAGE FOLLOWS -+\r?\n(.*?)\r?\n\r?\n(.*?)\r?\n-+ END MESSAGE", RegexOptions.Singleline)
            Dim head As String = m.Groups(1).Value
            Dim body As String = m.Groups(2).Value
            ' Base64 bodies are decoded as UTF-8 after all whitespace is stripped. Other bodies
            ' are kept as printed.
            If Regex.IsMatch(head, "Content-Transfer-Encoding: base64") Then body = Encoding.UTF8.GetString(Convert.FromBase64String(Regex.Replace(body, "\s", "")))
            ' Multiline anchors ^ and $ at each header line. A missing header gives an empty
            ' string.
            found.Add(New MAIL With {.To = Regex.Match(head, "^To: (.*)$", RegexOptions.Multiline).Groups(1).Value.Trim,
                                     .Subject = Decode(Regex.Match(head, "^Subject: (.*)$", RegexOptions.Multiline).Groups(1).Value.Trim),
                                     .Body = body})
        Next
        Return found
    End Function

    ''' <summary>Decodes "=?utf-8?Q?...?=" and "=?utf-8?B?...?=" words.</summary>
    Private Shared Function Decode(header As String) As String
        ' IgnoreCase also matches "UTF-8" and a lower-case q or b.
        Return Regex.Replace(header, "=\?utf-8\?([QB])\?(.*?)\?=", Function(w)
                                                                       If w.Groups(1).Value = "B" Then Return Encoding.UTF8.GetString(Convert.FromBase64String(w.Groups(2).Value))
                                                                       Dim bytes As New List(Of Byte)
                                                                       ' In Q form an underscore is a space, =XX is a
                                                                       ' hexadecimal byte and any other character is its
                                                                       ' own code. For example, "=41_b" gives bytes 0x41,
                                                                       ' 0x20, 0x62, which is "A b".
                                                                       Dim q As String = w.Groups(2).Value.Replace("_", " ")
                                                                       Dim i As Integer = 0
                                                                       While i < q.Length
                                                                           If q(i) = "="c Then
                                                                               ' Consumes the equals sign and its two hex digits
                                                                               ' together.
                                                                               bytes.Add(Convert.ToByte(q.Substring(i + 1, 2), 16)) : i += 3
                                                                           Else
                                                                               bytes.Add(CByte(AscW(q(i)))) : i += 1
                                                                           End If
                                                                       End While
                                                                       ' The collected bytes are decoded as UTF-8, so
                                                                       ' multi-byte characters spread over several =XX
                                                                       ' pairs come back whole.
                                                                       Return Encoding.UTF8.GetString(bytes.ToArray)
                                                                   End Function, RegexOptions.IgnoreCase)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mmProcess.Kill()
        ' Waiting for exit ensures the process has ended before the next test starts another
        ' server.
        mmProcess.WaitForExit()
    End Sub
End Class
