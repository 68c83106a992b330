''' <summary>
''' Reads licensing details from the VFC key under the machine's SOFTWARE registry key when the form
''' loads, and uses the licensed edition to decide whether the wizard may advance. VersionCheck
''' fills the private fields that the button handlers read later. Load must run it first: the
''' open-database and create/verify buttons rely on the stored database and VFC locations. If the
''' registry read fails, those fields are empty strings and the Next button stays disabled.
''' </summary>
Public Class Import_Wizard

    Private R_Database_Location As String
    Private R_License_Number As String
    Private R_Licensed_To As String
    Private R_Licensed_Type As String
    Private R_VFC_Location As String
    ''' <summary>
    ''' Jet OLEDB connection string built by VersionCheck from the database location. Only the trial
    ''' branch adds login settings and a workgroup system database taken from the application
    ''' directory.
    ''' </summary>
    Private NetworkDBConnectionString As String
    'This Function checks the registry for the R_Database_Location and the R_License_Number
    '  It returns the edition named by the R_Licensed_Type, or "Trial".
    Private Function VersionCheck()

        Dim VFC_Licensed_To As Microsoft.Win32.RegistryKey
        Dim VFC_Licensed_Type As Microsoft.Win32.RegistryKey
        Dim Compare_Key As Microsoft.Win32.RegistryKey

        ' The key is opened writable. If the VFC subkey is missing, Compare_Key is Nothing, so the
        ' first GetValue inside the Try throws and control goes to the Catch.
        VFC_Licensed_To = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Compare_Key = VFC_Licensed_To.OpenSubKey("VFC")

        Try
            R_Database_Location = Compare_Key.GetValue("Database Location:")
            R_License_Number = Compare_Key.GetValue("License Number")
            R_Licensed_To = Compare_Key.GetValue("Licensed To:")
            R_Licensed_Type = Compare_Key.GetValue("Licensed Type:")
            R_VFC_Location = Compare_Key.GetValue("VFC Location:")

            ' The match uses exact strings. Any other value, including an absent one, falls to
            ' Case Else and is treated as a trial.
            Select Case R_Licensed_Type
                Case "The Personal Virtual Filing Cabinet"
                    VersionCheck = "Personal"
                    ' Each of the three paid editions does the same thing: it hides the license
                    ' panel, shows the cabinets picture and enables Next.
                    SD_License1.License5.Visible = False
                    SD_License1.Visible = False
                    pic_Cabinets.Visible = True
                    Wizard1.NextButton.Enabled = True
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"

                Case "The Professional Virtual Filing Cabinet"
                    VersionCheck = "Professional"
                    SD_License1.License5.Visible = False
                    SD_License1.Visible = False
                    pic_Cabinets.Visible = True
                    Wizard1.NextButton.Enabled = True
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"

                Case "The Small Business Virtual Filing Cabinet"
                    VersionCheck = "Small Business"
                    SD_License1.License5.Visible = False
                    SD_License1.Visible = False
                    pic_Cabinets.Visible = True
                    Wizard1.NextButton.Enabled = True
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"

                Case Else
                    VersionCheck = "Trial"
                    Label3.Text = "The Import Wizard is disabled in the evaluation version"
                    pic_Cabinets.Visible = False
                    ' With Next disabled, a trial user cannot move past the first wizard step.
                    Wizard1.NextButton.Enabled = False
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=<password>;User ID=OfficeStaff;Jet OLEDB:System database=" & My.Application.Info.DirectoryPath & "\VFCc.dll"

            End Select

        Catch ex As Exception
            'The Database Location registry variable was probably not found.  
            '  Which meanas the database hasn't yet been created.  So you can't 
            '  do anything.
            '  Just set everything empty, and go to Trial Mode.
            pic_Cabinets.Visible = False
            ' Clearing the locations here makes btn_CreateVerify's empty check stop it later.
            Wizard1.NextButton.Enabled = False
            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            VersionCheck = "Trial"
        End Try

    End Function

    Private Sub Import_Wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The return value is thrown away. The call runs only to set the fields and controls.
        VersionCheck()
    End Sub

    Private Sub btn_OpenDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OpenDB.Click
        ' The stored path goes to the shell, which opens it with whatever program is linked to its
        ' file type.
        System.Diagnostics.Process.Start(R_Database_Location)
    End Sub

    Private Sub btn_CreateVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CreateVerify.Click
        ' After a failed registry read or an unset VFC location, this is empty, so the user is
        ' told to choose a folder and nothing is created.
        If R_VFC_Location = "" Then
            MsgBox("Please select a network folder location before attempting to create or verify the folders.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Word_Generator.Create_VFC()
    End Sub

    Private Sub Wizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wizard1.Load

    End Sub

    Private Sub btn_FileFinder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FileFinder.Click
        Dim schoolsForm As New Schools
        ' Shown modally, so this handler does not return until the Schools form closes.
        schoolsForm.ShowDialog()
    End Sub
End Class
