Imports System.IO
Imports Microsoft.Win32
Imports SkySoftware.FileViewControl
Imports Virtual_Filing_Cabinet.My

' Jobs 17, 19, 20 and 21: the modes, the tray icon, scanning into a folder and quitting.
<Collection("UI")>
Public Class WindowTests
    Private Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    <Fact>
    Public Sub SafeAndAdvancedModesHideAndShowTheFinderAndTheWizardsAndAreKept()
        Cabinet()
        Dim window = MainWindow()
        Run(Sub() window.Safe_Mode.PerformClick())
        Assert.False(window.tool_filefinder.Visible)
        Assert.False(window.mnu_LicenseCategory.Visible OrElse window.mnu_Setup_Wizard.Visible OrElse window.mnu_Import.Visible)
        ' Saved: settings read afresh from their file have it, and a restart opens in that mode.
        Assert.True(New MySettings().SafeMode)
        window = MainWindow()
        Assert.True(window.Safe_Mode.Checked)
        Assert.False(window.tool_filefinder.Visible OrElse window.mnu_Import.Visible)
        Run(Sub() window.Advanced_Mode.PerformClick())
        Assert.True(window.tool_filefinder.Visible AndAlso window.mnu_LicenseCategory.Visible AndAlso window.mnu_Setup_Wizard.Visible AndAlso window.mnu_Import.Visible)
        Assert.False(New MySettings().SafeMode)
    End Sub

    <Fact>
    Public Sub TrayIconNamesTheEditionAndRestoresTheMinimisedWindow()
        Cabinet()
        Dim window = MainWindow()
        Dim icon = window.ShellNotifyIcon1
        Assert.EndsWith("TRIAL VERSION", icon.BalloonText)
        Run(Sub()
                window.WindowState = FormWindowState.Minimized
                Pump(1000)
                Assert.Equal(FormWindowState.Minimized, window.WindowState)
                icon.GetType().GetMethod("tray_Click", Flags).Invoke(icon, {Nothing, EventArgs.Empty})
                Pump(1000)
            End Sub)
        Assert.Equal(FormWindowState.Normal, window.WindowState)
    End Sub

    <Fact>
    Public Sub TheStartLeavesTheWindowsLoadAndOpensItMaximised()
        Cabinet()
        Dim window = MainWindow()
        ' Under Mono a maximised window's WindowState reads Normal; its size shows the state.
        Assert.True(window.Width >= Screen.PrimaryScreen.WorkingArea.Width AndAlso window.Height >= Screen.PrimaryScreen.WorkingArea.Height, window.Size.ToString())
    End Sub

    <Fact>
    Public Sub ScanPointsTheScannerWizardAtTheFolderOnShowAndStartsIt()
        Cabinet()
        ' As the Scanner and Camera Wizard leaves its key after a first scan.
        Dim scanner = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Photo Acquisition\Scanner")
        scanner.SetValue("FilenameTemplate", "Scan$(n)")
        Dim window = MainWindow()
        Dim folder As String = ""
        Run(Sub()
                window.tbx_Search.Text = "tax"
                Pump()
                folder = Field(window, "FileView1").CurrentFolder
                window.btn_Scan_Camera.PerformClick()
            End Sub)
        Assert.EndsWith("102 - Tax Returns", folder.TrimEnd("\"c))
        Assert.Equal(folder, scanner.GetValue("RootDirectory"))
        Assert.Equal(folder & "\$(n)", scanner.GetValue("FilenameTemplate"))
        Dim wizard = Process.GetProcesses().Where(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso
                                                  File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("wiaacmgr.exe")).ToList()
        wizard.ForEach(Sub(p) p.Kill())
        Assert.Single(wizard)
    End Sub

    ''' <summary>Runs this test program as a child with the same environment and returns what it wrote.</summary>
    Friend Shared Function Child(ParamArray args As String()) As String
        Dim start As New ProcessStartInfo("mono", """" & GetType(WindowTests).Assembly.Location & """ " & String.Join(" ", args)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(start)
            Dim output = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(120000))
            Return output
        End Using
    End Function

    <Fact>
    Public Sub ClosingKeepsTheWindowStateAndViewStyleAndTheStartAfterAQuitOpens()
        Cabinet()
        ' Mono writes the registry to its files a moment later: the child must find the cabinet there now.
        Registry.LocalMachine.OpenSubKey("SOFTWARE\VFC").Flush()
        ' Quit ends without FormClosing, after the start saved the settings; the next start opens and closes.
        Child("quit")
        Child("close", ViewStyles.List)
        Assert.Equal("0 3", Child("settings"))
    End Sub
End Class

' The child of ClosingKeepsTheWindowStateAndViewStyleAndTheStartAfterAQuitOpens: it opens the main window and quits, or sets
' the view style, puts the window back to Normal and closes it (the program ends itself); "settings" writes what My.Settings kept;
' "broken" serves StartTests.AFileListThatCannotBeReadIsReportedAndTheProgramCloses.
Module Child
    Sub Main(args As String())
        If args(0) = "settings" Then
            Console.Write(MySettings.Default.Window_State & " " & MySettings.Default.FileView_ViewType)
            Return
        End If
        If args(0) = "broken" Then
            ' What the program said is written when it ends; "went on" first if the start or New returned.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Console.Write(String.Join(" | ", Seen))
            Dim opened = MainWindow()
            If args.Length > 1 Then
                Sql(args(1), "DROP VIEW SearchText")
                Run(Sub() opened.btn_New.PerformClick())
            End If
            Console.Write("went on | ")
            Return
        End If
        Dim window = MainWindow()
        Run(Sub()
                If args(0) = "quit" Then window.mnu_Quit.PerformClick()
                Field(window, "FileView1").ViewStyle = CInt(args(1))
                window.WindowState = FormWindowState.Normal
                window.Close()
            End Sub)
    End Sub
End Module
