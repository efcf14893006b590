' Reads a port number and IP address from CallServer.inf beside the executable when constructed,
' then CallStart listens on that address and raises Connected for each accepted TCP client before
' closing it. If loading fails in the constructor, a message box is shown and the application
' ends. CallStart returns at once when no port or address was loaded; otherwise it blocks its
' calling thread in an endless accept loop and returns only by exception. Call entries are kept in
' a separate list managed by Add and Delete.
Imports System
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Class ClassCall

    Public Structure STCALL
        Public SNSID As Integer
        Public Name As String
        Public RoomNo As String
    End Structure
    Public Event Connected(ByVal client As TcpClient)

    Private mmCallServerPortNo As Integer = 0                                       'コールサーバ用ポート番号
    Dim mmCallServerIPAddress As String = ""                                        'コールサーバ用IPアドレス
    Private mmCallServerInfoPath As String
    Private mmCallServer As TcpListener
    Private mmCallInfo As System.Collections.Generic.List(Of STCALL)

    Public ReadOnly Property CallInfo As System.Collections.Generic.List(Of STCALL)
        Get
            CallInfo = mmCallInfo
        End Get
    End Property


    Public ReadOnly Property RowsCount As Integer
        Get
            RowsCount = mmCallInfo.Count
        End Get
    End Property

    Public Sub New()

        mmCallInfo = New System.Collections.Generic.List(Of STCALL)
        Try
            mmCallServerInfoPath = My.Application.Info.DirectoryPath & "\CallServer.inf"
            mmCallInfo.Clear()

            LoadCallServerInfo()      '通信機器情報をロード

        Catch ex As Exception

            MsgBox("クラス作成に失敗しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ClassCall")
            End
        End Try

    End Sub
    Private Sub LoadCallServerInfo()
        Dim str As String
        Dim wkStr() As String
        Dim srCallServerInfo As System.IO.StreamReader

        Try
            srCallServerInfo = New System.IO.StreamReader(mmCallServerInfoPath)

            While srCallServerInfo.Peek() >= 0
                str = srCallServerInfo.ReadLine()

                ' Blank lines and lines starting with an apostrophe are skipped; each other line
                ' overwrites both settings, so the last data line wins, e.g. a line beginning
                ' "5000," gives port 5000.
                If (Left(Trim(str), 1) <> "'") And (Left(Trim(str), 1) <> "") Then
                    wkStr = str.Split(","c)
                    mmCallServerPortNo = CInt(wkStr(0))                                     'コールサーバ用ポート番号
                    mmCallServerIPAddress = wkStr(1)                                        'コールサーバ用IPアドレス
                End If
            End While
        Catch ex As Exception
            Throw ex
        Finally
            If srCallServerInfo IsNot Nothing Then srCallServerInfo.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Writes the same "port,address" format that LoadCallServerInfo reads, replacing the whole
    ''' file.
    ''' </summary>
    Private Sub SaveCallServerInfo()
        Dim str As String
        Try
            str = ""
            str = str & mmCallServerPortNo & ","
            str = str & mmCallServerIPAddress & vbCrLf

            My.Computer.FileSystem.WriteAllText(mmCallServerInfoPath, str, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub CallStart()

        Dim ipaddr As IPAddress
        Dim clientsocket As TcpClient

        If mmCallServerPortNo = 0 Or mmCallServerIPAddress = "" Then
            Exit Sub
        End If

        Try
            ipaddr = System.Net.IPAddress.Parse(mmCallServerIPAddress)

            mmCallServer = New TcpListener(ipaddr, mmCallServerPortNo)
            mmCallServer.Start()

            While True
                clientsocket = mmCallServer.AcceptTcpClient
                ' Handlers run synchronously inside RaiseEvent, so the socket is closed only after
                ' every handler returns, and a client kept by a handler is closed anyway.
                RaiseEvent Connected(clientsocket)
                clientsocket.Close()
            End While
        Catch ex As System.Net.Sockets.SocketException
            Throw ex
        Catch ex As System.Exception
            Throw ex
        End Try

    End Sub
    Public Sub Add(Row As STCALL)
        Try
            mmCallInfo.Add(Row)
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub
    Public Sub Delete(SNSID As Integer)
        Try
            ' Removes only the first entry with this SNSID; Add does not check for duplicates, so
            ' an entry added twice needs two deletes.
            Dim index As Integer = mmCallInfo.FindIndex(Function(wk As STCALL) wk.SNSID = SNSID)
            If index <> -1 Then mmCallInfo.RemoveAt(index)
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub
End Class
