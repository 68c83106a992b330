Imports System.ComponentModel
Imports System.IO

' Jobs 11 and 12: the print documents from the Print menu, made through the Word stand-in, and the
' Print Wizard's evaluation gate. Each print job ends by handing its document to the desktop.
<Collection("UI")>
Public Class PrintTests
    ' Clicks the menu item on a fresh evaluation cabinet (after the SQL, if any, has changed its
    ' database) and returns the saved document's text; the job has told Word to quit by then.
    Private Function Print(menuItem As String, document As String, Optional statement As String = "") As String
        Dim folder = Cabinet()
        Dim window = MainWindow()
        If statement <> "" Then Sql(folder, statement)
        Dim running = Word.Application.Running
        Run(Sub() Assert.Throws(Of Win32Exception)(Sub() Field(window, menuItem).PerformClick()))
        Assert.Equal(running, Word.Application.Running)
        Return File.ReadAllText(folder & "/Required Files/Documents/" & document).Replace(vbTab, " ")
    End Function

    <Theory>
    <InlineData("Print_Tabs_NPR", "Tabs - Marked.doc")>
    <InlineData("Print_Labels_NPR", "Labels - Marked.doc")>
    Public Sub NextPrintRunListsOnlyTheMarkedFiles(menuItem As String, document As String)
        Dim text = Print(menuItem, document)
        For Each marked In {"101 - Bank Statements", "201 - Acme Ltd", "302 - Training", "402 - Printing"}
            Assert.Contains(marked, text)
        Next
        Assert.DoesNotContain("Tax Returns", text)
    End Sub

    <Fact>
    Public Sub DrawerLabelsListEveryDrawer()
        Dim text = Print("Print_Labels_Drawers", "Labels - Cabinet.doc")
        For Each drawer In {"100-199  Accounts", "200-299  Customers", "300-399  Staff", "400-499  Suppliers"}
            Assert.Contains(drawer, text)
        Next
    End Sub

    ' Entries are listed in the order the index must show them; drawer headings group the categorised ones.
    <Theory>
    <InlineData("Print_Index_Alp", "Index - Alphabetical.doc", "201 Acme Ltd|101 Bank Statements|202 Bright Homes|203 City Council|403 Cleaning|303 Health and Safety|301 Holidays|103 Invoices Paid|401 Office Supplies|402 Printing|102 Tax Returns|302 Training")>
    <InlineData("Print_Index_Num", "Index - Numerical.doc", "101 Bank Statements|102 Tax Returns|103 Invoices Paid|201 Acme Ltd|202 Bright Homes|203 City Council|301 Holidays|302 Training|303 Health and Safety|401 Office Supplies|402 Printing|403 Cleaning")>
    <InlineData("Print_Index_CatAlpha", "Index - Categorised & Alphabetical.doc", "100 - 199 Accounts|101 Bank Statements|103 Invoices Paid|102 Tax Returns|200 - 299 Customers|201 Acme Ltd|202 Bright Homes|203 City Council|300 - 399 Staff|303 Health and Safety|301 Holidays|302 Training|400 - 499 Suppliers|403 Cleaning|401 Office Supplies|402 Printing")>
    <InlineData("Print_Index_CatNumer", "Index - Categorised & Numerical.doc", "100 - 199 Accounts|101 Bank Statements|102 Tax Returns|103 Invoices Paid|200 - 299 Customers|201 Acme Ltd|202 Bright Homes|203 City Council|300 - 399 Staff|301 Holidays|302 Training|303 Health and Safety|400 - 499 Suppliers|401 Office Supplies|402 Printing|403 Cleaning")>
    Public Sub IndexesListEveryFileInTheirOrder(menuItem As String, document As String, entries As String)
        Dim text = Print(menuItem, document)
        Dim at = 0
        For Each entry In entries.Split("|"c)
            at = text.IndexOf(entry, at)
            Assert.True(at >= 0, entry & " is missing or out of order in:" & vbLf & text)
        Next
    End Sub

    Private Const ManyFolders = "INSERT INTO Filing_Cabinet (File_Index, Name, Category, Marked) WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i+1 FROM n WHERE i < 1098) SELECT 1000+i, 'Folder '||i, 'Accounts', 1 FROM n"
    Private Const FullDrawer = "INSERT INTO Filing_Cabinet (File_Index, Name, Category) WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i+1 FROM n WHERE i < 99) SELECT 103+i, 'Folder '||i, 'Accounts' FROM n"
    Private Const ElevenDrawers = "INSERT INTO Categories (Category, MinIndex, MaxIndex, FolderColor) WITH RECURSIVE n(i) AS (SELECT 5 UNION ALL SELECT i+1 FROM n WHERE i < 11) SELECT 'Drawer '||i, i*100, i*100+99, 'Blue' FROM n; " &
        "INSERT INTO Filing_Cabinet (File_Index, Name, Category) SELECT MinIndex+1, Category||' Folder', Category FROM Categories WHERE MinIndex >= 500"

    ' More than 1001 (marked) folders, more than 101 in a drawer, more than ten drawers, a marked
    ' folder without a name: the document still reaches the last entry.
    <Theory>
    <InlineData("Print_Tabs_NPR", "Tabs - Marked.doc", ManyFolders, "2098 - Folder 1098")>
    <InlineData("Print_Index_Num", "Index - Numerical.doc", ManyFolders, "2098 Folder 1098")>
    <InlineData("Print_Index_Alp", "Index - Alphabetical.doc", ManyFolders, "2098 Folder 1098")>
    <InlineData("Print_Index_CatAlpha", "Index - Categorised & Alphabetical.doc", FullDrawer, "202 Folder 99")>
    <InlineData("Print_Index_CatNumer", "Index - Categorised & Numerical.doc", FullDrawer, "202 Folder 99")>
    <InlineData("Print_Index_CatAlpha", "Index - Categorised & Alphabetical.doc", ElevenDrawers, "1101 Drawer 11 Folder")>
    <InlineData("Print_Index_CatNumer", "Index - Categorised & Numerical.doc", ElevenDrawers, "1101 Drawer 11 Folder")>
    <InlineData("Print_Labels_NPR", "Labels - Marked.doc", "UPDATE Filing_Cabinet SET Name = '' WHERE File_Index = '201'", "402 - Printing")>
    Public Sub DocumentsReachTheLastEntry(menuItem As String, document As String, statement As String, last As String)
        Assert.Contains(last, Print(menuItem, document, statement))
    End Sub

    ' A job that stops early, with nothing marked or the database gone, also tells Word to quit.
    <Theory>
    <InlineData("Print_Tabs_NPR", "UPDATE Filing_Cabinet SET Marked = 0")>
    <InlineData("Print_Index_CatAlpha", "")>
    Public Sub WordQuitsWhenAJobStopsEarly(menuItem As String, statement As String)
        Dim folder = Cabinet()
        Dim window = MainWindow()
        If statement = "" Then File.Delete(Path.GetDirectoryName(folder) & "/VFC.dll") Else Sql(folder, statement)
        Dim running = Word.Application.Running
        Run(Sub() Field(window, menuItem).PerformClick())
        Assert.Single(Seen)
        Assert.Equal(running, Word.Application.Running)
    End Sub

    <Theory>
    <InlineData("btn_PrintWizard")>
    <InlineData("MenuItem26")>
    Public Sub PrintWizardIsGatedInTheEvaluation(opener As String)
        Cabinet()
        Dim window = MainWindow()
        Dim nextEnabled, licenceShown As Boolean
        Run(Sub() Field(window, opener).PerformClick(),
            New Action(Of Form)(Sub(d)
                                    nextEnabled = Field(d, "Wizard1").NextButton.Enabled
                                    licenceShown = Field(d, "SD_License1").Visible
                                    d.Close()
                                End Sub))
        Assert.Equal("Print Wizard", Seen(0))
        Assert.False(nextEnabled)
        Assert.True(licenceShown)
    End Sub

    ' How many files this process holds open on the cabinet's database.
    Private Function OpenOnDatabase(cabinet As String) As Integer
        Dim ls = Process.Start(New ProcessStartInfo("ls", "-l /proc/" & Process.GetCurrentProcess().Id & "/fd") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Return ls.StandardOutput.ReadToEnd().Split(CChar(vbLf)).Count(Function(l) l.EndsWith(Path.GetDirectoryName(cabinet) & "/VFC.dll"))
    End Function

    ' The Print Wizard's list (a licensed page, filled as the wizard loads and again by Clear All, whose
    ' handler is called here and answered No) leaves the database closed each time.
    <Fact>
    Public Sub PrintWizardListLeavesTheDatabaseClosed()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Dim before = 0, loaded = 0, reloaded = 0
        Run(Sub()
                GC.Collect()
                GC.WaitForPendingFinalizers()
                before = OpenOnDatabase(folder)
                window.btn_PrintWizard.PerformClick()
            End Sub, New Action(Of Form)(Sub(d)
                                             loaded = OpenOnDatabase(folder)
                                             d.GetType().GetMethod("btn_ClearAll_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d, {Nothing, Nothing})
                                             reloaded = OpenOnDatabase(folder)
                                             d.Close()
                                         End Sub), "No")
        Assert.Equal(before, loaded)
        Assert.Equal(before, reloaded)
    End Sub

    ' More than 1001 files all reach the list.
    <Fact>
    Public Sub PrintWizardListsMoreThan1001Files()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Sql(folder, "INSERT INTO Filing_Cabinet (File_Index, Name, Category) WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i+1 FROM n WHERE i < 1100) SELECT 1000 + i, 'File ' || i, 'Accounts' FROM n")
        Dim listed = 0
        Run(Sub() window.btn_PrintWizard.PerformClick(),
            New Action(Of Form)(Sub(d)
                                    listed = Field(d, "CheckedListBox1").Items.Count
                                    d.Close()
                                End Sub))
        Assert.Equal(1112, listed)
    End Sub
End Class
