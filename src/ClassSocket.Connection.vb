' Opens a TCP client to an address on port mcPort, then polls the stream ns and raises
' OnDataRecived with each batch of bytes read. Both methods are Async Sub, so callers cannot await
' them, and failures show only as events or a silent exit.
Imports System.Net.Sockets
Imports System.Threading

Partial Public Class ClassSocket

    ''' <summary>
    ''' Success raises Connected; any failure other than a null reference raises SendCommandTimeout
    ''' with the client and the address.
    ''' </summary>
    Public Async Sub Connect(ByVal iIPAddress As Net.IPAddress)
        Try
            mmIPAddress = iIPAddress.ToString
            Comm = New TcpClient
            Await Comm.ConnectAsync(iIPAddress, mcPort)
            RaiseEvent Connected()
        Catch NullRefExcept As NullReferenceException
            Exit Try
        Catch NormalExcept As Exception
            RaiseEvent SendCommandTimeout(Comm, iIPAddress.ToString)
        End Try
    End Sub

    Public Async Sub Receiver()
        Dim i As Integer
        Dim Buffer() As Byte
        Try
            While True
                ' DoEvents lets pending window messages run on each pass of this endless poll.
                System.Windows.Forms.Application.DoEvents()
                If ns.DataAvailable Then
                    ' ReDim takes an upper bound, so an mcBuffSize of 1023 gives 1024 bytes; a
                    ' fresh array for each batch means a handler that keeps one does not see it
                    ' overwritten.
                    ReDim Buffer(mcBuffSize)
                    Dim lng As Integer = 0
                    For i = 0 To Buffer.Length - 1
                        Buffer(i) = 0
                    Next
                    While ns.DataAvailable And lng < Buffer.Length
                        If ns.CanRead Then
                            Thread.Sleep(50)
                            ' Each read goes on after the bytes already read.
                            lng += Await ns.ReadAsync(Buffer, lng, Buffer.Length - lng)
                        End If
                    End While
                    ' The buffer is cut to the byte count read.
                    ReDim Preserve Buffer(lng - 1)
                    RaiseEvent OnDataRecived(Comm, Buffer)
                End If
                Thread.Sleep(50)
            End While

        Catch ObjExcept As ObjectDisposedException
            Exit Sub
        Catch NormalExcept As Exception
            ' A network error such as a reset ends it too; the poll's failing writes reconnect.
            Exit Sub

        End Try
    End Sub

End Class
