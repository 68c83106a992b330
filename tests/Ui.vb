' Drives the program's own forms the way a user does: every form action runs on one UI thread, and
' a timer answers the message boxes and dialogs that the program opens, in the order given.
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports Virtual_Filing_Cabinet

Public Module Ui
    ''' <summary>What each message box said (its caption, then its text) and each dialog's title, in order.</summary>
    Public Seen As New List(Of String)
    ''' <summary>Answers in order: a button's text for a message box, or a Sub for another dialog.
    ''' Once they run out, a message box gets OK (else No) and a dialog is closed.</summary>
    Public Replies As New Queue(Of Object)

    Private UiThread As Thread
    Private Invoker As Control
    Private WithEvents Clock As System.Windows.Forms.Timer
    Private Handled As New HashSet(Of Form)
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "vfc-tests-" & Process.GetCurrentProcess().Id)

    ''' <summary>Runs the action on the UI thread with the given answers and waits for it.</summary>
    Public Sub Run(action As Action, ParamArray answers As Object())
        If UiThread Is Nothing Then Start()
        Seen.Clear()
        Replies = New Queue(Of Object)(answers)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        Invoker.BeginInvoke(New MethodInvoker(Sub()
                                                  Try
                                                      action()
                                                  Catch ex As Exception
                                                      failure = ex
                                                  End Try
                                                  done.Set()
                                              End Sub))
        If Not done.WaitOne(120000) Then Throw New TimeoutException("The form did not finish; seen: " & String.Join(" | ", Seen))
        If failure IsNot Nothing Then Throw New Exception("Failed on the UI thread; seen: " & String.Join(" | ", Seen), failure)
    End Sub

    Private Sub Start()
        Dim ready As New ManualResetEvent(False)
        UiThread = New Thread(Sub()
                                  Invoker = New Control()
                                  Invoker.CreateControl()
                                  Clock = New System.Windows.Forms.Timer With {.Interval = 100}
                                  Clock.Start()
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        UiThread.IsBackground = True
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.Start()
        ready.WaitOne()
        ' Before the test domain unloads, the UI thread ends by itself: disposing (not closing, which
        ' would end the process) the windows and leaving its loop, so no abort hits it mid-paint.
        AddHandler AppDomain.CurrentDomain.DomainUnload,
            Sub()
                Invoker.BeginInvoke(New MethodInvoker(Sub()
                                                          Clock.Stop()
                                                          For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                                              f.Dispose()
                                                          Next
                                                          Application.ExitThread()
                                                      End Sub))
                UiThread.Join(10000)
            End Sub
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse Handled.Contains(f) Then Continue For
            Handled.Add(f)
            Dim reply As Object = If(Replies.Count > 0, Replies.Dequeue(), Nothing)
            If f.GetType().Name = "MessageBoxForm" Then
                Seen.Add(f.Text & ": " & MessageText(f))
                Dim wanted As String = If(TryCast(reply, String), "")
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim b = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = wanted),
                           If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = "OK"),
                              buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = "No")))
                f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
            Else
                Seen.Add(f.Text)
                Dim answer = TryCast(reply, Action(Of Form))
                If answer Is Nothing Then answer = Sub(d) d.Close()
                f.BeginInvoke(New MethodInvoker(Sub() answer(f)))
            End If
        Next
    End Sub

    Private Function MessageText(f As Form) As String
        For Each member In f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If member.FieldType Is GetType(String) AndAlso member.Name.Contains("text") Then Return CStr(member.GetValue(f))
        Next
        Return ""
    End Function

    ''' <summary>Lets the UI settle, answering dialogs meanwhile.</summary>
    Public Sub Pump(Optional milliseconds As Integer = 300)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>A fresh machine: no HKLM\SOFTWARE\VFC key and default settings.</summary>
    Public Sub FreshMachine()
        Registry.LocalMachine.CreateSubKey("SOFTWARE").DeleteSubKeyTree("VFC", False)
        Run(Sub() Virtual_Filing_Cabinet.My.MySettings.Default.Reset())
    End Sub

    ''' <summary>A cabinet made by the program from a copy of the evaluation database, as after the first start.</summary>
    Public Function Cabinet() As String
        FreshMachine()
        Dim folder = Path.Combine(Home, "Cabinet" & DateTime.Now.Ticks)
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(AppDir, "VFC.dll"), Path.Combine(folder, "VFC.dll"))
        Dim key = Registry.LocalMachine.CreateSubKey("SOFTWARE\VFC")
        key.SetValue("Database Location:", folder & "\VFC.dll")
        key.SetValue("VFC Location:", folder & "\Cabinet")
        Directory.CreateDirectory(folder & "/Cabinet")
        Run(Sub() Virtual_Filing_Cabinet.My.MyProject.Forms.Word_Generator.Create_VFC())
        Return folder & "/Cabinet"
    End Function

    ''' <summary>Runs SQL with the sqlite3 program on the database of a cabinet made by Cabinet().</summary>
    Public Sub Sql(cabinet As String, statement As String)
        Process.Start("sqlite3", """" & Path.GetDirectoryName(cabinet) & "/VFC.dll"" """ & statement & """").WaitForExit()
    End Sub

    Public ReadOnly Property AppDir As String
        Get
            Return Path.GetDirectoryName(GetType(FilingCabinet).Assembly.Location)
        End Get
    End Property

    ''' <summary>Opens the main window through the program's start (MyApplication makes the main form, the
    ''' framework then shows it); the Upgrade dialog of the evaluation is closed.</summary>
    Public Function MainWindow(ParamArray answers As Object()) As FilingCabinet
        Dim window As FilingCabinet = Nothing
        Run(Sub()
                ' The program's own main window is the default instance; the last test's one goes.
                Virtual_Filing_Cabinet.My.MyProject.Forms.FilingCabinet = Nothing
                Dim start = Virtual_Filing_Cabinet.My.MyProject.Application
                start.GetType().GetMethod("OnCreateMainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(start, Nothing)
                window = Field(start, "MainForm")
                window.Show()
                Pump()
            End Sub, answers)
        Return window
    End Function

    ''' <summary>Reads a private field or property of a form.</summary>
    Public Function Field(target As Object, name As String) As Object
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim f = target.GetType().GetField(name, flags)
        If f IsNot Nothing Then Return f.GetValue(target)
        Return target.GetType().GetProperty(name, flags).GetValue(target)
    End Function
End Module
