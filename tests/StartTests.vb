Imports System.IO
Imports Microsoft.Win32
Imports Virtual_Filing_Cabinet

' Jobs 1 and 2: the first start and a later start of the evaluation.
<Collection("UI")>
Public Class StartTests
    ''' <summary>
    ''' Strings.Left keeps the first three characters of AppDir, the drive root. For example,
    ''' "D:\Apps\VFC" gives "D:\The Virtual Filing Cabinet".
    ''' </summary>
    Private ReadOnly EvaluationCabinet As String = Strings.Left(AppDir, 3) & "The Virtual Filing Cabinet"

    <Fact>
    Public Sub FirstStartCreatesTheEvaluationCabinet()
        FreshMachine()
        ' Any cabinet left from an earlier run is removed so the first start must create it again.
        If Directory.Exists(EvaluationCabinet) Then Directory.Delete(EvaluationCabinet, True)
        ' "Yes" answers the creation prompt that is asserted just below.
        Dim window = MainWindow("Yes")
        Try
            Assert.Contains(Seen, Function(s) s.Contains("Create the Evaluation Filing Cabinet now?"))
            Dim drawers = Directory.GetDirectories(EvaluationCabinet).Select(Function(d) Path.GetFileName(d)).ToList()
            Assert.Contains("100-199 Accounts", drawers)
            Assert.True(Directory.GetDirectories(EvaluationCabinet & "/100-199 Accounts").Length > 0)
            ' Four drawers are expected with "100-199 Accounts" first, and twelve files in
            ' List_Results.
            Assert.Equal(4, window.cbx_Category.Items.Count)
            Assert.Equal("100-199 Accounts", window.cbx_Category.Items(0))
            Assert.Equal(12, Field(window, "List_Results").Items.Count)
            Assert.True(window.Visible)
        Finally
            ' The created cabinet is deleted even when a check fails, so the next first start
            ' again finds none.
            Directory.Delete(EvaluationCabinet, True)
        End Try
    End Sub

    <Fact>
    Public Sub LaterEvaluationStartShowsUpgradeBeforeTheMainWindow()
        Cabinet()
        ' Starts True, so the check fails if the Upgrade handler never runs.
        Dim shownBeforeUpgradeClosed As Boolean = True
        Dim window = MainWindow(CType(Sub(d As Form)
                                          ' FilingCabinet is read while the Upgrade dialog is
                                          ' still open, so it must not be visible yet.
                                          shownBeforeUpgradeClosed = Virtual_Filing_Cabinet.My.MyProject.Forms.FilingCabinet.Visible
                                          DirectCast(d, Upgrade).btn_Continue.PerformClick()
                                      End Sub, Action(Of Form)))
        Assert.Equal("Upgrade The Virtual Filing Cabinet", Seen(0))
        Assert.False(shownBeforeUpgradeClosed)
        Assert.True(window.Visible)
        Assert.EndsWith("TRIAL VERSION", window.Text)
        Assert.Equal(4, window.cbx_Category.Items.Count)
        Assert.Equal(12, Field(window, "List_Results").Items.Count)
    End Sub

    <Fact>
    Public Sub FirstStartCanTakeTheSampleSchoolDatabase()
        FreshMachine()
        If Directory.Exists(EvaluationCabinet) Then Directory.Delete(EvaluationCabinet, True)
        ' The answers are given in order "No", "No", "Yes". Then the handler presses btn_Sample in
        ' the Schools dialog.
        Dim window = MainWindow("No", "No", "Yes", CType(Sub(d As Form) DirectCast(d, Schools).btn_Sample.PerformClick(), Action(Of Form)))
        Try
            Assert.Contains("Victorian Schools Import Options", Seen)
            Dim key = Registry.LocalMachine.OpenSubKey("SOFTWARE\VFC")
            ' Registry values record the database beside the application and the cabinet at the
            ' drive root.
            Assert.Equal(AppDir & "\VFC.dll", key.GetValue("Database Location:"))
            Assert.Equal(EvaluationCabinet, key.GetValue("VFC Location:"))
            Assert.True(Directory.Exists(EvaluationCabinet & "/100-199 Accounts"))
            Assert.True(window.Visible)
            Assert.Equal(4, window.cbx_Category.Items.Count)
            Assert.Equal(12, Field(window, "List_Results").Items.Count)
        Finally
            Directory.Delete(EvaluationCabinet, True)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheTitleAndVersion()
        Cabinet()
        Dim window = MainWindow()
        Dim title = "", version = ""
        Run(Sub() window.MenuItem25.PerformClick(),
            CType(Sub(d As Form)
                      title = DirectCast(d, About).lbl_Title.Text
                      version = DirectCast(d, About).lbl_Version.Text
                      DirectCast(d, About).btn_OK.PerformClick()
                  End Sub, Action(Of Form)))
        Assert.Equal("The Virtual Filing Cabinet", title)
        ' Contains is used because the label may hold more than the version number.
        Assert.Contains("1.0.0", version)
    End Sub

    <Fact>
    Public Sub AFileListThatCannotBeReadIsReportedAndTheProgramCloses()
        Dim folder = Cabinet()
        ' Flush writes the key out before a second process reads it.
        Registry.LocalMachine.OpenSubKey("SOFTWARE\VFC").Flush()
        ' New reloads the cabinet: the error, then the Installation Wizard, then the end.
        Dim output = WindowTests.Child("broken", folder)
        Assert.StartsWith("Create New File | ", output)
        Assert.EndsWith("no such table: SearchText | Installation Wizard", output)
        ' The next start: the error, then the end.
        output = WindowTests.Child("broken")
        Assert.StartsWith("Upgrade The Virtual Filing Cabinet | ", output)
        Assert.EndsWith("no such table: SearchText", output)
    End Sub
End Class
