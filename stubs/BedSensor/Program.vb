' Stand-in for the bed sensor, a device: a plain TCP server on <address>:10001 that answers as
' ClassSocket and ClassPort expect. "1" to "0", "W", "G" and "S"; nothing to "000"; to "4" a
' 31-character reading: status (1 digit, 0 = out of bed), heart (3 digits), breath (3 digits),
' then padding. The readings come from the command line, one per "4", the last one repeated.
'   BedSensor.exe <address> [--refuse[=COMMANDS]] status,heart,breath [status,heart,breath ...]
' --refuse answers "0" to every command, so initializing fails; --refuse=G only to "G", so
' learning fails after initializing.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program
    Sub Main(args As String())
        Dim refuse As String = args.Where(Function(a) a.StartsWith("--refuse")).Select(Function(a) a.Substring(8).TrimStart("="c)).FirstOrDefault()
        Dim readings As New Queue(Of String)(args.Skip(1).Where(Function(a) Not a.StartsWith("--refuse")).Select(AddressOf Reading))
        If readings.Count = 0 Then readings.Enqueue(Reading("1,70,16"))
        Dim listener As New TcpListener(IPAddress.Parse(args(0)), 10001)
        listener.Start()
        Console.WriteLine("listening " & args(0) & ":10001")
        While True
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Try
                    Dim buffer(127) As Byte
                    Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                    While count > 0
                        Dim command As String = Encoding.ASCII.GetString(buffer, 0, count)
                        ' "000" ends initializing and may arrive joined to the next command.
                        If command.StartsWith("000") Then command = command.Substring(3)
                        Dim answer As String = ""
                        If command <> "" Then
                            If refuse IsNot Nothing AndAlso (refuse = "" OrElse refuse.Contains(command.Last())) Then
                                answer = "0"
                            ElseIf command.EndsWith("4") Then
                                answer = If(readings.Count > 1, readings.Dequeue(), readings.Peek())
                            Else
                                answer = "1"
                            End If
                        End If
                        Console.WriteLine(command & " -> " & answer)
                        If answer <> "" Then stream.Write(Encoding.ASCII.GetBytes(answer), 0, answer.Length)
                        count = stream.Read(buffer, 0, buffer.Length)
                    End While
                Catch ex As IO.IOException
                End Try
            End Using
        End While
    End Sub

    ''' <summary>"1,72,18" becomes "1072018" padded with zeros to 31 characters.</summary>
    Function Reading(text As String) As String
        Dim parts As String() = text.Split(","c)
        Return (parts(0) & CInt(parts(1)).ToString("000") & CInt(parts(2)).ToString("000")).PadRight(31, "0"c)
    End Function
End Module
