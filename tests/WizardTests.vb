Imports System.IO
Imports Microsoft.Win32
Imports Virtual_Filing_Cabinet

' Jobs 13, 14 and 15: the wizards of the Edit menu in the evaluation.
<Collection("UI")>
Public Class WizardTests
    ''' <summary>Clicks the wizard's own button with this text (Next, Finish, ...).</summary>
    Private Sub Press(wizard As Control, text As String)
        ' Only the wizard's single FlowLayoutPanel is searched (Single throws if there is none or
        ' more than one), and the match ignores the "&" mnemonic markers and compares by prefix,
        ' so "Next" finds "&Next >"; every button that matches is clicked, not only the first.
        For Each b In wizard.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)()
            If b.Text.Replace("&", "").StartsWith(text) Then b.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub CategoryWizardIsDisabledInTheEvaluation()
        Cabinet()
        Dim window = MainWindow()
        Dim label = "", licence = False, nextEnabled = True
        ' The Action(Of Form) is the reply for the first modal dialog that opens: the timer hands
        ' it the wizard. What it reads is kept in locals and asserted only after Run has returned
        ' to the test thread.
        Run(Sub() window.mnu_LicenseCategory.PerformClick(),
            New Action(Of Form)(Sub(d)
                label = Field(d, "Label3").Text
                licence = Field(d, "SD_License1").Visible
                ' Field returns Object, so NextButton is reached by late binding.
                nextEnabled = Field(d, "Wizard1").NextButton.Enabled
                d.Close()
            End Sub))
        Assert.Equal("The Category Wizard is Disabled in the Evaluation Version.", label)
        Assert.True(licence)
        Assert.False(nextEnabled)
    End Sub

    <Fact>
    Public Sub InstallationWizardShowsTheStatusCreatesMissingDrawersAndFinishes()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        ' A drawer before the last one is missing.
        Directory.Delete(folder & "/300-399 Staff", True)
        Dim paths = "", missing = "", status = "", connect = True, closed = False
        Run(Sub() window.mnu_Setup_Wizard.PerformClick(),
            New Action(Of Form)(Sub(d)
                ' Next moves to the page with the status labels, which are read before and after
                ' the install button.
                Press(Field(d, "Wizard1"), "Next")
                paths = Field(d, "grpbox_Installed").Text
                missing = Field(d, "lbl_Status_FilingCabinetExists").Text
                Field(d, "cmdInstall_VFC").PerformClick()
                status = Field(d, "lbl_Status_FilingCabinetExists").Text
                ' This stays False only if both buttons are disabled.
                connect = Field(d, "cmdConnect").Enabled OrElse Field(d, "cmdVFC_Location").Enabled
                Press(Field(d, "Wizard1"), "Finish")
                ' After Finish the dialog should be hidden; Visible is read while the handler
                ' still runs.
                closed = Not d.Visible
            End Sub))
        ' The label's Text keeps the doubled ampersand that displays as one.
        Assert.Equal("The Database && Network Path settings are Disabled in the Evaluation Version.", paths)
        Assert.Equal("NOT CREATED", missing)
        Assert.Equal("CONNECTED", status)
        Assert.True(Directory.Exists(folder & "/300-399 Staff"))
        Assert.False(connect)
        Assert.True(closed)
    End Sub

    <Fact>
    Public Sub ImportWizardIsDisabledInTheEvaluation()
        Cabinet()
        Dim window = MainWindow()
        Dim label = "", nextEnabled = True
        Run(Sub() window.mnu_Import.PerformClick(),
            New Action(Of Form)(Sub(d)
                label = Field(d, "Label3").Text
                nextEnabled = Field(d, "Wizard1").NextButton.Enabled
                d.Close()
            End Sub))
        Assert.Equal("The Import Wizard is disabled in the evaluation version", label)
        Assert.False(nextEnabled)
    End Sub

    ' Import FileFinder (a licensed page, reached here by its button's own handler) keeps the stored cabinet folder.
    <Fact>
    Public Sub ImportFileFinderKeepsTheCabinetFolder()
        Dim folder = Cabinet()
        Dim window = MainWindow()
        ' Two replies in order: the first answers the Import wizard and calls the FileFinder
        ' handler directly; the second answers the next dialog that opens, cast to Schools, by
        ' clicking its sample button.
        Run(Sub() window.mnu_Import.PerformClick(),
            New Action(Of Form)(Sub(d)
                d.GetType().GetMethod("btn_FileFinder_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d, {Nothing, Nothing})
                d.Close()
            End Sub), New Action(Of Form)(Sub(d) DirectCast(d, Schools).btn_Sample.PerformClick()))
        ' Seen(0) holds the Import wizard's title, so the second recorded title is the Schools
        ' dialog's.
        Assert.Equal("Victorian Schools Import Options", Seen(1))
        ' Cabinet() wrote this value; it must still equal the parent folder plus "\Cabinet".
        Assert.Equal(Path.GetDirectoryName(folder) & "\Cabinet", Registry.LocalMachine.OpenSubKey("SOFTWARE\VFC").GetValue("VFC Location:"))
    End Sub

    ''' <summary>The Category Wizard's drawer list (a licensed page), its control made on a form of its own.</summary>
    Private Function DrawerList() As Cat_Control
        ' The host form is shown non-modally, so the timer, which only answers modal forms, leaves
        ' it open for the test to drive.
        Dim list As New Cat_Control, host As New Form
        host.Controls.Add(list)
        host.Show()
        Return list
    End Function

    ' A Manilla drawer renamed and a drawer turned Manilla are saved, as the list read again shows.
    <Fact>
    Public Sub CategoryWizardSavesManillaDrawers()
        Dim folder = Cabinet()
        ' The colour is set in the database before the control is made, so the list loads Staff as
        ' Manilla.
        Sql(folder, "UPDATE Categories SET FolderColor = 'Manilla' WHERE Category = 'Staff'")
        Dim name = "", colour = ""
        Run(Sub()
                Dim list = DrawerList()
                Dim staff = Field(list, "Categories3")
                Field(staff, "tbx_Category").Text = "Staff Room"
                ' The rename is saved before another drawer changes.
                staff.SaveNow()
                Field(Field(list, "Categories1"), "cbx_FolderColor").SelectedItem = "Manilla"
                ' Refreshing reloads the list, so the values read next are what was stored.
                list.Refresh_Cat_Control()
                name = Field(list, "Categories3").Category
                colour = Field(list, "Categories1").FolderColor
                list.FindForm().Close()
            End Sub)
        Assert.Equal("Staff Room", name)
        Assert.Equal("Manilla", colour)
        Assert.True(Directory.Exists(folder & "/300-399 Staff Room"))
    End Sub

    ' A colour that cannot be saved (the drawer's folder is gone) is not passed over in silence.
    <Fact>
    Public Sub CategoryWizardTellsWhenAColourIsNotSaved()
        Dim folder = Cabinet()
        Directory.Delete(folder & "/400-499 Suppliers", True)
        Run(Sub()
                Dim list = DrawerList()
                ' Selecting a colour saves it; with no replies given, any message box that appears
                ' gets OK and its text lands in Seen.
                Field(Field(list, "Categories4"), "cbx_FolderColor").SelectedItem = "Green"
                list.FindForm().Close()
            End Sub)
        Assert.Contains(Seen, Function(s) s.Contains("400-499 Suppliers"))
    End Sub
End Class
