Imports System.IO

' Jobs 3, 4, 6, 7, 8 and 9: the File Finder on a cabinet made from the evaluation database.
<Collection("UI")>
Public Class FinderTests
    <Fact>
    Public Sub SearchFiltersTheListAndRefusesAQuote()
        Cabinet()
        Dim window = MainWindow()
        Dim results As ListBox = Field(window, "List_Results")
        Run(Sub() window.tbx_Search.Text = "tax")
        Assert.Equal({"102 - Tax Returns: tax, returns"}, results.Items.Cast(Of String)())
        Run(Sub() window.tbx_Search.Text = "tax'")
        Assert.Contains(Seen, Function(s) s.Contains("The search cannot contain the following character"))
        Assert.Equal("tax", window.tbx_Search.Text)
    End Sub

    <Fact>
    Public Sub OpeningAResultShowsItsDetailsAndRecreatesAMissingFolder()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Directory.Delete(folder & "/100-199 Accounts/102 - Tax Returns", True)
        Run(Sub()
                window.tbx_Search.Text = "tax"
                Pump()
            End Sub)
        Assert.Equal("Tax Returns", window.lbl_Name.Text)
        Assert.Equal("102", window.lbl_Index.Text)
        Assert.Equal("Accounts", window.lbl_Category.Text)
        Assert.Equal("100-199", window.lbl_IndexRange.Text)
        Assert.True(Directory.Exists(folder & "/100-199 Accounts/102 - Tax Returns"))
        Assert.EndsWith("102 - Tax Returns", Field(window, "FileView1").CurrentFolder.TrimEnd("\"c))
    End Sub
End Class
