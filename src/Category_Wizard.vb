' Gates a category wizard form by the license type stored in the registry, and when the form
' closes it either ends the whole application or refreshes the main cabinet view. Loading the form
' runs VersionCheck, which reads values under HKEY_LOCAL_MACHINE\SOFTWARE\VFC into the five R_
' fields. It then shows or hides the license panel, the category picture and the wizard's Next
' button to match that license type. On closing, the bol_Reload flag of each of the twenty
' category panels inside Cat_Control1 decides which of the two exit paths runs.
Imports Microsoft.Win32

Public Class Category_Wizard
    ''' <summary>
    ''' These are filled from the registry by VersionCheck on load. If that read throws, they are
    ''' reset to empty strings and the license type becomes "Trial".
    ''' </summary>
    Dim R_Database_Location As String
    Dim R_License_Number As String
    Dim R_Licensed_To As String
    Dim R_Licensed_Type As String
    Dim R_VFC_Location As String

    Private Sub btn_NewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ShowDialog is modal, so this handler waits here until that dialog is closed.
        Dim NCF As New NewCat
        NCF.ShowDialog()
    End Sub

    Private Sub btn_DeleteFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Cat_Control1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Cat_Control1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Wizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wizard1.Load

    End Sub

    Private Sub Category_Wizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every flag is tested with no early exit. A single panel asking for a reload, for example
        ' Categories7 alone, is enough to make bool_Close True.
        Dim bool_Close As Boolean = False

        If Cat_Control1.Categories1.bol_Reload = True Then
            bool_Close = True
        End If

        If Cat_Control1.Categories2.bol_Reload = True Then
            bool_Close = True
        End If

        If Cat_Control1.Categories3.bol_Reload = True Then
            bool_Close = True
        End If

        If Cat_Control1.Categories4.bol_Reload = True Then
            bool_Close = True
        End If

        If Cat_Control1.Categories5.bol_Reload = True Then
            bool_Close = True
        End If

        If Cat_Control1.Categories6.bol_Reload = True Then
            bool_Close = True
        End If

        If Cat_Control1.Categories7.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories8.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories9.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories10.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories11.bol_Reload = True Then
            bool_Close = True
        End If

        If Cat_Control1.Categories12.bol_Reload = True Then
            bool_Close = True
        End If

        If Cat_Control1.Categories13.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories14.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories15.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories16.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories17.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories18.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories19.bol_Reload = True Then
            bool_Close = True
        End If
        If Cat_Control1.Categories20.bol_Reload = True Then
            bool_Close = True
        End If
        ' After the message, End stops the whole application immediately. Otherwise
        ' FilingCabinet.Refresh_VFC is called while this form is still closing.
        If bool_Close = True Then
            MsgBox("The RalreDor Virtual Filing Cabinet will now close for color changes to take affect.", MsgBoxStyle.Information, "ReOpen The RalreDor Virtual Filing Cabinet for the changes you made to take affect...")
            End
        Else

            FilingCabinet.Refresh_VFC()
        End If

    End Sub

    Private Sub WizardPage2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles WizardPage2.Paint

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
    Private Sub Category_Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The returned license string is discarded here. Only the visibility and Next-button
        ' changes made inside VersionCheck take effect.
        VersionCheck()
    End Sub

    Private Function VersionCheck() As Object
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim regKey2 As Microsoft.Win32.RegistryKey
        ' OpenSubKey returns Nothing when a key is missing. Because regKey2 is first used inside
        ' the Try, a missing VFC key shows up as an exception on the first GetValue and lands in
        ' the trial fallback.
        regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        regKey2 = regKey.OpenSubKey("VFC")
        Try

            ' Value names must match exactly, including the trailing colons; "License Number" has
            ' none. A missing value gives Nothing, which falls to Case Else below.
            R_Database_Location = CStr(regKey2.GetValue("Database Location:"))
            R_License_Number = CStr(regKey2.GetValue("License Number"))
            R_Licensed_To = CStr(regKey2.GetValue("Licensed To:"))
            R_Licensed_Type = CStr(regKey2.GetValue("Licensed Type:"))
            R_VFC_Location = CStr(regKey2.GetValue("VFC Location:"))
            ' Only these three full titles unlock the wizard. Any other text, or Nothing, is
            ' handled as the trial version.
            Select Case R_Licensed_Type
                Case "The Personal Virtual Filing Cabinet"
                    VersionCheck = "Personal"
                    Me.SD_License1.License5.Visible = False
                    Me.SD_License1.Visible = False
                    pic_Category.Visible = True
                    Wizard1.NextButton.Enabled = True
                Case "The Professional Virtual Filing Cabinet"
                    VersionCheck = "Professional"
                    Me.SD_License1.License5.Visible = False
                    Me.SD_License1.License5.Visible = False
                    Me.SD_License1.Visible = False
                    pic_Category.Visible = True
                    Wizard1.NextButton.Enabled = True
                Case "The Small Business Virtual Filing Cabinet"
                    VersionCheck = "Small Business"
                    Me.SD_License1.License5.Visible = False
                    Me.SD_License1.License5.Visible = False
                    Me.SD_License1.Visible = False
                    pic_Category.Visible = True
                    Wizard1.NextButton.Enabled = True
                ' Trial mode shows the license panel, replaces Label3's text, hides the category
                ' picture and disables Next, so the wizard cannot be advanced.
                Case Else
                    VersionCheck = "Trial"
                    Me.Label3.Text = "The Category Wizard is Disabled in the Evaluation Version."
                    Me.SD_License1.License5.Visible = True
                    Me.SD_License1.Visible = True
                    pic_Category.Visible = False
                    Wizard1.NextButton.Enabled = False
            End Select

        Catch ex As Exception
            pic_Category.Visible = False
            Wizard1.NextButton.Enabled = False

            'Fall back to the trial settings.
            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            VersionCheck = "Trial"
        End Try

    End Function

    Private Sub WizardPage1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles WizardPage1.Paint

    End Sub

    Private Sub lbl_Welcome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_Welcome.Click

    End Sub
End Class
