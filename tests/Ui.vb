Imports System.Threading
Imports System.Runtime.ExceptionServices
Imports System.Reflection

''' <summary>
''' Test helper. The program has one UI thread; the tests make and drive its forms on one too, and
''' share one FormMain (it listens on the call server port, which only one copy can hold).
''' Dialogs that open meanwhile are answered by the handlers given to Answer.
''' </summary>
Friend Module Ui
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Private mmInvoker As Control
    Private mmMain As NORVEVEL.FormMain

    ''' <summary>
    ''' Runs the action on the UI thread, with the shared main window already started (its start
    ''' reads the .inf files that the action may write), and rethrows what it threw.
    ''' </summary>
    Public Sub Run(action As Action)
        If mmInvoker Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim th As New Thread(Sub()
                                     mmInvoker = New Control
                                     mmInvoker.CreateControl()
                                     Dim handle As IntPtr = mmInvoker.Handle
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
            th.IsBackground = True
            th.SetApartmentState(ApartmentState.STA)
            th.Start()
            ready.WaitOne()
        End If
        Dim err As ExceptionDispatchInfo = Nothing
        mmInvoker.Invoke(New MethodInvoker(Sub()
                                               Try
                                                   Main()
                                                   action()
                                               Catch ex As Exception
                                                   err = ExceptionDispatchInfo.Capture(ex)
                                               End Try
                                           End Sub))
        If err IsNot Nothing Then err.Throw()
    End Sub

    ''' <summary>The shared main window, started once from the fixture's Sensor.inf.</summary>
    Public Function Main() As NORVEVEL.FormMain
        If mmMain Is Nothing Then
            WriteFile("Sensor.inf", SensorLine(1, True, "127.0.0.2", "", "127.0.0.3", "101", "山田花子", leaveSecond:=2) &
                                    SensorLine(2, False, "...", "7", "...", "102", "佐藤一郎") &
                                    SensorLine(3, True, "127.0.0.4", "", "...", "103", "鈴木次郎"))
            WriteFile("Staff.inf", "")
            WriteFile("Schedule.inf", "")
            mmMain = New NORVEVEL.FormMain
            mmMain.Show()
            WaitFor(Function() False, 0.5)
        End If
        Return mmMain
    End Function

    ''' <summary>The monitoring grid's row of a sensor.</summary>
    Public Function RowOf(grid As DataGridView, id As Integer) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("fldSensorNo").Value) = id)
    End Function

    ''' <summary>Answers FormPassword with the password in force.</summary>
    Public Sub EnterPassword(f As Global.NORVEVEL.FormPassword)
        f.fcPassword.Text = Global.NORVEVEL.My.Settings.Password
        f.fcOK.PerformClick()
    End Sub

    ''' <summary>One Sensor.inf line: leave and stay off, limits 120/40 and 30/8 with no time set.</summary>
    Public Function SensorLine(id As Integer, network As Boolean, socket As String, port As String, callAddress As String,
                               room As String, name As String, Optional leaveSecond As Integer = 0) As String
        Return String.Join(",", id, network, socket, port, callAddress <> "...", callAddress,
                           0, leaveSecond, 0, 0, 120, 0, 0, 40, 0, 0, 30, 0, 0, 8, 0, 0, room, name, "女性", "85") & vbCrLf
    End Function

    Public Sub WriteFile(name As String, text As String)
        IO.File.WriteAllText(IO.Path.Combine(Folder, name), text)
    End Sub

    Public Function ReadFile(name As String) As String
        Dim path As String = IO.Path.Combine(Folder, name)
        Return If(IO.File.Exists(path), IO.File.ReadAllText(path), "")
    End Function

    ''' <summary>Pumps the UI thread's messages until the condition holds or the time runs out.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition()
            If Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>Waits, off the UI thread, until the condition holds or the time runs out.</summary>
    Public Function WaitUntil(condition As Func(Of Boolean), seconds As Double) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() AndAlso Now < until
            Thread.Sleep(50)
        End While
        Return condition()
    End Function

    ''' <summary>A private field, property or control of a form, read by name.</summary>
    Public Function Field(owner As Object, name As String) As Object
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim t As Type = owner.GetType
        While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(name, flags)
            If p IsNot Nothing Then Return p.GetValue(owner)
            Dim f As FieldInfo = t.GetField(name, flags)
            If f IsNot Nothing Then Return f.GetValue(owner)
            t = t.BaseType
        End While
        Throw New MissingMemberException(name)
    End Function

    ''' <summary>Raises a control's DoubleClick, as a user's double-click does.</summary>
    Public Sub DoubleClick(target As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>Presses a key in a grid, as a user's key press does.</summary>
    Public Sub Key(grid As DataGridView, key As Keys)
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Clicks a grid cell, as a user's click does.</summary>
    Public Sub ClickCell(grid As DataGridView, column As String, row As Integer)
        Dim e As New DataGridViewCellEventArgs(grid.Columns(column).Index, row)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {e})
    End Sub

    ''' <summary>
    ''' Answers dialogs while it lives. A message box is answered with the next of the given button
    ''' texts ("Yes", "No", "OK") and its text recorded in Messages; a form of another kind is handed
    ''' to the handler registered for its type.
    ''' </summary>
    Public Class Answer
        Implements IDisposable
        Public ReadOnly Messages As New List(Of String)
        Private ReadOnly mmButtons As Queue(Of String)
        Private ReadOnly mmHandlers As New Dictionary(Of Type, Action(Of Form))
        Private ReadOnly mmSeen As New HashSet(Of Form)
        Private WithEvents mmTimer As New System.Windows.Forms.Timer With {.Interval = 100}

        Public Sub New(ParamArray buttons() As String)
            mmButtons = New Queue(Of String)(buttons)
            mmTimer.Start()
        End Sub

        Public Function [On](Of T As Form)(handler As Action(Of T)) As Answer
            mmHandlers(GetType(T)) = Sub(f) handler(CType(f, T))
            Return Me
        End Function

        Private Sub Tick(sender As Object, e As EventArgs) Handles mmTimer.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                If Not f.Visible OrElse Not mmSeen.Add(f) Then Continue For
                AddHandler f.VisibleChanged, AddressOf Forget
                If f.GetType.Name = "MessageBoxForm" Then
                    Messages.Add(CStr(Field(f, "msgbox_text")))
                    Dim wanted As String = If(mmButtons.Count > 0, mmButtons.Dequeue, "OK")
                    Dim buttons As Button() = CType(Field(f, "buttons"), Button())
                    Dim chosen As Button = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text = wanted)
                    If chosen Is Nothing Then chosen = buttons.First(Function(b) b IsNot Nothing)
                    chosen.PerformClick()
                ElseIf mmHandlers.ContainsKey(f.GetType) Then
                    ' Posted, so that this tick ends and can answer the dialogs the handler opens.
                    Dim handler As Action(Of Form) = mmHandlers(f.GetType)
                    Dim target As Form = f
                    f.BeginInvoke(New MethodInvoker(Sub() handler(target)))
                End If
            Next
        End Sub

        ''' <summary>A dialog shown again (FormSelectStaff is reused) is answered again.</summary>
        Private Sub Forget(sender As Object, e As EventArgs)
            Dim f As Form = CType(sender, Form)
            If f.Visible Then Exit Sub
            mmSeen.Remove(f)
            RemoveHandler f.VisibleChanged, AddressOf Forget
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mmTimer.Stop()
            mmTimer.Dispose()
        End Sub
    End Class
End Module
