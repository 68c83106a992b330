Imports System.IO

' Jobs 3, 4, 6, 7, 8 and 9: the File Finder on a cabinet made from the evaluation database.
<Collection("UI")>
Public Class FinderTests
    <Fact>
    Public Sub SearchFiltersTheListAndRefusesAQuote()
        ' Cabinet's return value is the cabinet's root on disk, as the other tests use it; this
        ' test does not need it.
        Cabinet()
        Dim window = MainWindow()
        Dim results As ListBox = Field(window, "List_Results")
        ' Setting Text is enough to run the search. Only one folder of the evaluation data matches
        ' "tax", and its entry reads index, " - ", name, ": " and then the keywords.
        Run(Sub() window.tbx_Search.Text = "tax")
        Assert.Equal({"102 - Tax Returns: tax, returns"}, results.Items.Cast(Of String)())
        ' A trailing quote is refused. The message is recorded in Seen, and the box goes back to
        ' the last text that searched, "tax".
        Run(Sub() window.tbx_Search.Text = "tax'")
        Assert.Contains(Seen, Function(s) s.Contains("The search cannot contain the following character"))
        Assert.Equal("tax", window.tbx_Search.Text)
    End Sub

    <Fact>
    Public Sub OpeningAResultShowsItsDetailsAndRecreatesAMissingFolder()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        ' The folder is removed from disk before the search, so opening the single result has to
        ' create it again.
        Directory.Delete(folder & "/100-199 Accounts/102 - Tax Returns", True)
        Run(Sub()
                window.tbx_Search.Text = "tax"
                Pump()
            End Sub)
        ' The detail labels take the name and index from the entry. The category and the index
        ' range match the two parts of its drawer's folder name, "100-199 Accounts".
        Assert.Equal("Tax Returns", window.lbl_Name.Text)
        Assert.Equal("102", window.lbl_Index.Text)
        Assert.Equal("Accounts", window.lbl_Category.Text)
        Assert.Equal("100-199", window.lbl_IndexRange.Text)
        Assert.True(Directory.Exists(folder & "/100-199 Accounts/102 - Tax Returns"))
        ' TrimEnd lets the comparison hold whether or not CurrentFolder ends in a backslash.
        Assert.EndsWith("102 - Tax Returns", Field(window, "FileView1").CurrentFolder.TrimEnd("\"c))
    End Sub

    <Fact>
    Public Sub NewFolderIsSavedAndCreatedInTheDrawerItsIndexPicks()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        ' The action is handed the New dialog as d. Typing index 104 must already have chosen
        ' Accounts, whose range 100-199 holds it, before cmdSave is clicked.
        Dim typed As Action(Of Form) = Sub(d)
                                           d.Controls.Find("tbxIndex", True)(0).Text = "104"
                                           d.Controls.Find("tbxName", True)(0).Text = "Petty Cash"
                                           Assert.Equal("Accounts", d.Controls.Find("cbxCategory", True)(0).Text)
                                           CType(d.Controls.Find("cmdSave", True)(0), Button).PerformClick()
                                       End Sub
        Run(Sub() window.btn_New.PerformClick(), typed)
        ' Save creates the folder under its drawer, named as index, " - " and name.
        Assert.True(Directory.Exists(folder & "/100-199 Accounts/104 - Petty Cash"))
        Run(Sub() window.btn_Refresh.PerformClick())
        Dim results As ListBox = Field(window, "List_Results")
        ' With no keywords typed, the entry ends in ": " with nothing after it. The test refreshes
        ' the list before looking for it.
        Assert.Contains("104 - Petty Cash: ", results.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub NewFolderWithoutANameIsRefusedAndTheEvaluationStopsAtTwentyFolders()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        ' Only an index is typed, and the test closes the dialog itself after the save is refused.
        Dim unnamed As Action(Of Form) = Sub(d)
                                             d.Controls.Find("tbxIndex", True)(0).Text = "105"
                                             CType(d.Controls.Find("cmdSave", True)(0), Button).PerformClick()
                                             d.Close()
                                         End Sub
        Run(Sub() window.btn_New.PerformClick(), unnamed)
        Assert.Contains(Seen, Function(s) s.Contains("No name entered"))
        ' With no name, the folder would have been "105 - ", and it must not exist.
        Assert.False(Directory.Exists(folder & "/100-199 Accounts/105 - "))
        ' Moving a row's File_ID from 12 to 20 still leaves 12 rows, yet New is then refused. So
        ' the test expects the evaluation cap to follow File_ID rather than the number of rows.
        Sql(folder, "UPDATE Filing_Cabinet SET File_ID = 20 WHERE File_ID = 12")
        Run(Sub() window.btn_Refresh.PerformClick())
        Run(Sub() window.btn_New.PerformClick())
        Assert.Contains(Seen, Function(s) s.EndsWith("TRIAL Version is limited to 20 Folders - You have already created 20 Folders, Upgrade Now to continue..."))
        ' After the cap message, nothing recorded as "Create New File" may appear, so New stops
        ' there.
        Assert.DoesNotContain("Create New File", Seen)
    End Sub

    <Fact>
    Public Sub EditingAFolderWritesTheDatabaseAndRenamesTheFolder()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Run(Sub()
                window.tbx_Search.Text = "tax"
                window.btn_Edit.PerformClick()
                window.tbx_Name.Text = "Tax Files"
                window.tbx_Keywords.Text = "tax, 2026"
                window.btn_Save.PerformClick()
            End Sub, "Yes")
        ' The rename reaches disk: the old folder is gone, and the new one sits in the same
        ' drawer.
        Assert.True(Directory.Exists(folder & "/100-199 Accounts/102 - Tax Files"))
        Assert.False(Directory.Exists(folder & "/100-199 Accounts/102 - Tax Returns"))
        Run(Sub() window.btn_Refresh.PerformClick())
        Dim results As ListBox = Field(window, "List_Results")
        Assert.Contains("102 - Tax Files: tax, 2026", results.Items.Cast(Of String)())
        ' FileMarked is read at the entry's position in List_Results, and the edited folder's flag
        ' there must be True.
        Assert.True(Field(window, "FileMarked")(results.Items.IndexOf("102 - Tax Files: tax, 2026")))
    End Sub

    <Fact>
    Public Sub DeletingAFoundFolderRemovesThatFolderAndRow()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Dim results As ListBox = Field(window, "List_Results")
        Run(Sub()
                window.tbx_Search.Text = "contract"
                ' Choosing an entry in the results makes it the folder that the delete button acts
                ' on.
                results.SelectedItem = "403 - Cleaning: contract"
                window.btn_delete_folder.PerformClick()
            End Sub, "Yes")
        ' Only the chosen folder goes; another folder of the cabinet stays on disk.
        Assert.False(Directory.Exists(folder & "/400-499 Suppliers/403 - Cleaning"))
        Assert.True(Directory.Exists(folder & "/100-199 Accounts/102 - Tax Returns"))
        Run(Sub() window.tbx_Search.Text = "")
        ' Clearing the search lists every row: the 12 of the evaluation data, less the one
        ' deleted, gives 11.
        Assert.Equal(11, results.Items.Count)
        Assert.DoesNotContain("403 - Cleaning: contract", results.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub DeleteActsOnTheFolderChosenInTheTreeAfterAResultWasClicked()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Dim results As ListBox = Field(window, "List_Results"), tree = Field(window, "FolderView1")
        Run(Sub()
                results.SelectedItem = "103 - Invoices Paid: invoices"
                ' The tree node is chosen after the list entry, and Delete must follow the tree.
                ' Bright Homes goes, while Invoices Paid keeps both its folder and its entry.
                tree.SelectNode(tree.RootFolder & "\200-299 Customers\202 - Bright Homes", Nothing, False)
                window.btn_delete_folder.PerformClick()
            End Sub, "Yes")
        Assert.False(Directory.Exists(folder & "/200-299 Customers/202 - Bright Homes"))
        Assert.True(Directory.Exists(folder & "/100-199 Accounts/103 - Invoices Paid"))
        Assert.Contains("103 - Invoices Paid: invoices", results.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub EditingOnlyTheKeywordsKeepsTheFolderInItsDrawer()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Dim results As ListBox = Field(window, "List_Results")
        Run(Sub()
                ' An edit saved unchanged on one folder comes first. Then a keywords-only edit on
                ' another must not move that folder out of its own drawer.
                results.SelectedItem = "403 - Cleaning: contract"
                window.btn_Edit.PerformClick()
                window.btn_Save.PerformClick()
                results.SelectedItem = "201 - Acme Ltd: orders, contract"
                ' Label has no PerformClick, so its protected OnClick is invoked through
                ' reflection to raise Click.
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(window.lbl_Keywords, {EventArgs.Empty})
                window.tbx_Keywords.Text = "orders"
                window.btn_Save.PerformClick()
            End Sub)
        ' Acme Ltd stays under 200-299 Customers, and its entry shows only the new keywords.
        Assert.True(Directory.Exists(folder & "/200-299 Customers/201 - Acme Ltd"))
        Assert.Contains("201 - Acme Ltd: orders", results.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub AFolderMovedToAnotherDrawerOpensFromThere()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Run(Sub()
                window.tbx_Search.Text = "tax"
                window.btn_Edit.PerformClick()
                ' Picking another drawer and saving moves the folder on disk. The labels then show
                ' the new drawer, and no "network problem" message is recorded.
                window.cbx_Category.SelectedItem = "200-299 Customers"
                window.btn_Save.PerformClick()
            End Sub)
        Assert.True(Directory.Exists(folder & "/200-299 Customers/102 - Tax Returns"))
        Assert.DoesNotContain(Seen, Function(s) s.Contains("network problem"))
        Assert.Equal("200-299", window.lbl_IndexRange.Text)
        Assert.Equal("Customers", window.lbl_Category.Text)
    End Sub

    <Fact>
    Public Sub AFolderRenamedTwiceWhileASearchIsShownIsRenamedOnDisk()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Run(Sub()
                window.tbx_Search.Text = "contract"
                Field(window, "List_Results").SelectedItem = "403 - Cleaning: contract"
                ' Each pass edits the folder that the previous save renamed, so only the last name
                ' may remain on disk.
                For Each name In {"Cleaning Co", "Cleaning Co Ltd"}
                    window.btn_Edit.PerformClick()
                    window.tbx_Name.Text = name
                    window.btn_Save.PerformClick()
                Next
            End Sub)
        Assert.True(Directory.Exists(folder & "/400-499 Suppliers/403 - Cleaning Co Ltd"))
        Assert.False(Directory.Exists(folder & "/400-499 Suppliers/403 - Cleaning Co"))
    End Sub

    <Fact>
    Public Sub RefreshClearsTheSearchAndReloadsTheList()
        Cabinet()
        Dim window = MainWindow()
        Run(Sub()
                window.tbx_Search.Text = "tax"
                window.btn_Refresh.PerformClick()
            End Sub)
        ' Refresh empties the search box and lists all 12 rows again.
        Assert.Equal("", window.tbx_Search.Text)
        Assert.Equal(12, Field(window, "List_Results").Items.Count)
    End Sub

    <Fact>
    Public Sub MoreThanAThousandFoldersLoadAtTheStartOnRefreshAndAfterNew()
        Dim folder = Cabinet()
        ' The recursive query yields i from 1 to 1100. That adds indexes 1001 to 2100, named
        ' "Folder 1" to "Folder 1100", in Accounts with no keywords: 1112 rows with the 12 already
        ' there.
        Sql(folder, "INSERT INTO Filing_Cabinet (File_Index, Name, Category, Keywords) WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i+1 FROM n WHERE i < 1100) SELECT 1000 + i, 'Folder ' || i, 'Accounts', '' FROM n")
        Dim window = MainWindow()
        Dim results As ListBox = Field(window, "List_Results")
        ' All 1112 rows must load at the start, after Refresh and after New alike.
        Assert.Equal(1112, results.Items.Count)
        Run(Sub() window.btn_Refresh.PerformClick())
        Assert.Equal(1112, results.Items.Count)
        ' New stops at the evaluation's folder cap, then reloads the cabinet.
        Run(Sub() window.btn_New.PerformClick())
        Assert.Equal(1112, results.Items.Count)
    End Sub

    <Fact>
    Public Sub EditAndDeleteActOnTheFolderChosenInTheTreeWhileASearchListsOthers()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Dim tree = Field(window, "FolderView1")
        ' A folder "102 - Taken" already in the drawer makes renaming Tax Returns to "Taken" clash
        ' on disk.
        Directory.CreateDirectory(folder & "/100-199 Accounts/102 - Taken")
        Run(Sub()
                window.tbx_Search.Text = "contract"
                ' The tree picks Tax Returns although the search lists only "contract" folders.
                ' Edit must load the tree's folder, as the name box shows.
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts\102 - Tax Returns", Nothing, False)
                window.btn_Edit.PerformClick()
                Assert.Equal("Tax Returns", window.tbx_Name.Text)
                ' A name taken on disk is refused, and the cursor comes back.
                window.tbx_Name.Text = "Taken"
                window.btn_Save.PerformClick()
                Assert.Contains(Seen, Function(m) m.StartsWith("Unable to rename the directory at this time..."))
                ' After the refused rename, the window's cursor must be back to the default.
                Assert.Equal(Cursors.Default, window.Cursor)
                window.btn_Cancel.PerformClick()
                window.tbx_Search.Text = "contract"
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts\102 - Tax Returns", Nothing, False)
                window.btn_delete_folder.PerformClick()
            End Sub, "OK", "Yes")
        ' Delete removed the tree's folder, not the Cleaning folder that the search listed.
        Assert.False(Directory.Exists(folder & "/100-199 Accounts/102 - Tax Returns"))
        Assert.True(Directory.Exists(folder & "/400-499 Suppliers/403 - Cleaning"))
    End Sub

    <Fact>
    Public Sub ANewIndexForAFolderGoneFromDiskIsListed()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        Run(Sub() window.tbx_Search.Text = "tax")
        ' The folder leaves the disk after the search shows it, so the index change has no
        ' directory to rename. The row must still be saved and listed under 109.
        Directory.Delete(folder & "/100-199 Accounts/102 - Tax Returns", True)
        Run(Sub()
                window.btn_Edit.PerformClick()
                window.tbx_Index.Text = "109"
                window.btn_Save.PerformClick()
            End Sub)
        Dim results As ListBox = Field(window, "List_Results")
        Assert.Equal({"109 - Tax Returns: tax, returns"}, results.Items.Cast(Of String)())
    End Sub

    ' The index picks the drawer whose range holds its number, bounds included.
    <Fact>
    Public Sub NewFolderIndexPicksTheDrawerByItsNumber()
        Cabinet()
        Dim window = MainWindow()
        ' longer and bound keep the category shown after each index is typed.
        Dim longer = "", bound = ""
        Run(Sub() window.btn_New.PerformClick(),
            New Action(Of Form)(Sub(d)
                                    ' No drawer's range holds 45, so no category is chosen. 199 is
                                    ' the top bound of 100-199, so it picks Accounts.
                                    d.Controls.Find("tbxIndex", True)(0).Text = "45"
                                    longer = d.Controls.Find("cbxCategory", True)(0).Text
                                    d.Controls.Find("tbxIndex", True)(0).Text = "199"
                                    bound = d.Controls.Find("cbxCategory", True)(0).Text
                                    d.Close()
                                End Sub))
        Assert.Equal("", longer)
        Assert.Equal("Accounts", bound)
    End Sub

    ' Save & Add Another files a folder whose folder is already on disk, as Save does.
    <Fact>
    Public Sub SaveAndAddAnotherKeepsAFolderAlreadyOnDisk()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        ' The folder exists before the save, yet the test expects the success message, matched as
        ' the message spells it.
        Directory.CreateDirectory(folder & "/100-199 Accounts/104 - Petty Cash")
        Run(Sub() window.btn_New.PerformClick(),
            New Action(Of Form)(Sub(d)
                                    d.Controls.Find("tbxIndex", True)(0).Text = "104"
                                    d.Controls.Find("tbxName", True)(0).Text = "Petty Cash"
                                    CType(d.Controls.Find("cmdSaveAnother", True)(0), Button).PerformClick()
                                    d.Close()
                                End Sub))
        Assert.Contains("Save was successfull...: Petty Cash was successfully saved.", Seen)
    End Sub

    ' More than 21 drawers, when the dialog opens and when Add Category (its dialog closed) reads them again
    ' with more added meanwhile: a drawer past the 21st is picked by its index, and the main window takes them.
    <Fact>
    Public Sub NewFolderTakesMoreThan21Drawers()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        ' {0} and {1} are the first and last i. Drawer i spans i*100 to i*100+99, so Drawer 30
        ' spans 3000 to 3099.
        Dim drawers = "INSERT INTO Categories (Category, MinIndex, MaxIndex, FolderColor) WITH RECURSIVE n(i) AS (SELECT {0} UNION ALL SELECT i+1 FROM n WHERE i < {1}) SELECT 'Drawer ' || i, i * 100, i * 100 + 99, 'Blue' FROM n"
        ' Drawers 5 to 24 add 20 before New opens the dialog. Together with the 4 drawers already
        ' there, that is 24, and the later 6 bring it to the 30 asserted at the end.
        Sql(folder, String.Format(drawers, 5, 24))
        Dim picked = ""
        Run(Sub() window.btn_New.PerformClick(),
            New Action(Of Form)(Sub(d)
                                    ' Drawers 25 to 30 are added while the dialog is open.
                                    ' cmd_AddCategory must read them again, so index 3001 picks
                                    ' Drawer 30.
                                    Sql(folder, String.Format(drawers, 25, 30))
                                    CType(d.Controls.Find("cmd_AddCategory", True)(0), Button).PerformClick()
                                    d.Controls.Find("tbxIndex", True)(0).Text = "3001"
                                    picked = d.Controls.Find("cbxCategory", True)(0).Text
                                    d.Close()
                                End Sub))
        Assert.Equal("Drawer 30", picked)
        ' The main window reads them all again after the dialog.
        Assert.Equal(30, window.cbx_Category.Items.Count)
    End Sub
End Class
