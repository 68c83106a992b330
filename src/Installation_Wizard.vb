' Runs a setup form that records where the filing-cabinet database file and the network folder
' live, keeping both in the R_ fields and under HKEY_LOCAL_MACHINE\SOFTWARE\VFC. When Wizard1
' loads, VersionCheck reads those registry values, enables the buttons according to the licence
' type and builds NetworkDBConnectionString. Each button handler changes one setting and then
' calls Wizard_Refresh, which redraws the tick and cross status by checking the folder and each
' drawer folder listed in Filing_Cabinet_Drawers. cmd_Install builds a Required Files\Database
' tree under the chosen folder and copies a template database into it. Finish and Cancel close the
' form, and they end the whole application unless the settings point at a folder that exists;
' Finish also requires every drawer folder to exist.
Imports Microsoft.Win32
Public Class Installation_Wizard
    ''' <summary>
    ''' Jet OLE DB connection string read by Wizard_Refresh and the Finish handler; it is rebuilt
    ''' whenever the database path changes, so it must be set before either of them queries the
    ''' drawer table.
    ''' </summary>
    Private NetworkDBConnectionString As String
    Private FileFinderDBConnectionString As String


    'Click this button to connect up your FileFinder DB and Settings
    '
    Private Sub Wizard_Database()
        Dim Database_Browse As New OpenFileDialog
        ' Starts the dialog in the folder that holds the current database by removing "\VFC.mdb"
        ' from the stored path, e.g. "C:\Data\VFC.mdb" opens in "C:\Data".
        Database_Browse.InitialDirectory = Replace(R_Database_Location, "\VFC.mdb", "")
        ' The filter lists only files named VFC.mdb, the same name the Replace above strips from
        ' the stored path.
        Database_Browse.Filter = "Virtual Filing Cabinet Database (VFC.mdb)|VFC.mdb"
        Database_Browse.FilterIndex = 1
        Database_Browse.RestoreDirectory = False
        If Database_Browse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Path to Network Database
            Dim NetworkDB = Database_Browse.FileName
            'Write new location to the Windows Registry
            Dim objRegKey As RegistryKey
            Dim objRegKey4 As RegistryKey
            ' Settings live under HKEY_LOCAL_MACHINE\SOFTWARE\VFC, where VersionCheck reads them
            ' back; CreateSubKey opens the key if it already exists.
            objRegKey4 = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
            objRegKey = objRegKey4.CreateSubKey("VFC")

            'Update variables with new value
            R_Database_Location = NetworkDB
            'Write new value to registry
            objRegKey.SetValue("Database Location:", NetworkDB)
            objRegKey.Close()
            objRegKey4.Close()
            'Resets the DBConnection string to match the new Data soure.
            NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
        End If
    End Sub
    'Click this button to update network folder.
    '
    Private Sub Wizard_Network_Folder_Location()
        Dim Folder_Browse As New FolderBrowserDialog
        Folder_Browse.SelectedPath = R_VFC_Location
        If Folder_Browse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NetworkFolder As String
            NetworkFolder = Folder_Browse.SelectedPath
            'Check that there are no illegal caracters in the folder name.
            If InStr(NetworkFolder, "'") > 0 Then
                MsgBox("Unable to use this folder as your Virtual Filing Cabinet as it contains an illegal character. '" & Chr(13) & _
                       "Please rename the folder, or select another folder.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            'Append Virtual Filing Cabinet to the path name.
            If InStr(NetworkFolder, "Filing Cabinet") Then
            Else
                If Not NetworkFolder.EndsWith("\") Then
                    NetworkFolder = NetworkFolder & "\"
                End If
                NetworkFolder = NetworkFolder & "Filing Cabinet"
            End If
            ' Dir with the Directory attribute returns the folder name if it exists and an empty
            ' string if not, which equals Nothing here, so the folder is created and marked System
            ' only when it is missing.
            Dim Folder = Dir(NetworkFolder, FileAttribute.Directory)
            If Folder <> Nothing Then
            Else
                MkDir(NetworkFolder)
                SetAttr(NetworkFolder, FileAttribute.System)
            End If
            'Update variables with new value
            R_VFC_Location = NetworkFolder
            'Set Registry Keys to new value
            'Write new location to the Windows Registry
            Dim objRegKey As RegistryKey
            Dim objRegKey4 As RegistryKey
            objRegKey4 = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
            objRegKey = objRegKey4.CreateSubKey("VFC")

            'Write new value to registry
            objRegKey.SetValue("VFC Location:", NetworkFolder)
            objRegKey.Close()
            objRegKey4.Close()
        End If
    End Sub
    'Click this button to Verify network filing cabinet
    '
    Private Sub Wizard_Verify_Network_Folders()
        ' Nothing also compares equal to "" in VB, so a location that was never set stops here
        ' too.
        If R_VFC_Location = "" Then
            MsgBox("Please select a network folder location before attempting to create or verify the folders.", MsgBoxStyle.Information)
            Exit Sub
        Else
        End If
        'Check that all database folder exists.
        Word_Generator.Create_VFC()
        ' cmdInstall_Click calls Wizard_Refresh again after this, so the status is redrawn twice
        ' per click.
        Wizard_Refresh()
    End Sub
    'This Subroutine checks the status of the Wizard and gives feed back
    '
    Private Sub Wizard_Refresh()
        ' With no database path, every step is marked failed and Connect is highlighted, but the
        ' folder check below can still overwrite the step 2 and step 3 display.
        If R_Database_Location <> Nothing Then
            lbl_Status_DBLocation.Text = R_Database_Location
            Step1_Picture.Image = My.Resources.Tick
        Else
            Step1_Picture.Image = My.Resources.Cross
            cmdConnect.BackColor = Color.LightSeaGreen
            cmdInstall_VFC.BackColor = Color.Transparent
            cmdInstall_VFC.Enabled = False
            Step2_Picture.Image = My.Resources.Cross
            lbl_Status_FilingCabinetExists.Text = "NOT CREATED"
            Step3_Picture.Image = My.Resources.Cross
            cmdVFC_Location.BackColor = Color.Transparent
        End If
        If R_VFC_Location <> "" Then
            lbl_Status_Network_Filing.Text = R_VFC_Location
            Step2_Picture.Image = My.Resources.Tick
            ' The folder is set but unreachable, so the status shows offline and Create/Verify is
            ' disabled.
            If Dir(R_VFC_Location, FileAttribute.Directory) = Nothing Then
                lbl_Status_FilingCabinetExists.Text = "OFFLINE - NOT CONNECTED"
                lbl_Step3.Text = "The Virtual Filing Cabinet is unable to connect to the path specified above at this time.  Check that the path is correct, and that the network is available."
                cmdInstall_VFC.Enabled = False
                Step3_Picture.Image = My.Resources.Cross
                cmdInstall_VFC.BackColor = Color.Transparent
                cmdVFC_Location.BackColor = Color.Transparent
            Else
                'The VFC is Installed, check that each drawer folder exists, then update settings.
                Dim DrawerCount = 0
                Dim drawerCommand = New OleDb.OleDbCommand
                Try
                    ' Uses NetworkDBConnectionString as last built. An OleDbException marks step 1
                    ' failed and returns, which skips the empty-table check below; other exception
                    ' types are not caught here.
                    drawerCommand.Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                    drawerCommand.Connection.Open()
                    drawerCommand.CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                    Dim DrawerReader = drawerCommand.ExecuteReader

                    ' FullCategory is taken as a path relative to R_VFC_Location.
                    Do While DrawerReader.Read
                        DrawerCount = DrawerCount + 1
                        Dim DrawerFolder As String
                        DrawerFolder = DrawerReader.Item("FullCategory")
                        Dim folder As String = R_VFC_Location & "\"
                        Dim FullFolder As String
                        ' Each FullCategory is appended after a backslash, e.g. location
                        ' "D:\Share\Filing Cabinet" with category "Accounts\Invoices" checks
                        ' "D:\Share\Filing Cabinet\Accounts\Invoices".
                        FullFolder = Dir(folder & DrawerFolder, FileAttribute.Directory)
                        ' The first missing drawer marks step 3 failed, highlights Create/Verify
                        ' and stops the loop; each drawer that is found sets CONNECTED, so that
                        ' label remains only if every row passes.
                        If FullFolder = Nothing Then
                            ' Dealing with individual folders, not the whole drawer structure need to passs values.
                            cmdVFC_Location.BackColor = Color.Transparent
                            cmdInstall_VFC.Enabled = True
                            Step2_Picture.Image = My.Resources.Tick
                            lbl_Step3.Text = "Click on the Create/Verify button to the left to finish the setup."
                            lbl_Status_FilingCabinetExists.Text = "NOT CREATED"
                            Step3_Picture.Image = My.Resources.Cross
                            cmdInstall_VFC.BackColor = Color.LightSeaGreen
                            Exit Do
                        Else
                            cmdInstall_VFC.Enabled = True
                            cmdInstall_VFC.BackColor = Color.Transparent
                            cmdVFC_Location.BackColor = Color.Transparent
                            Step3_Picture.Image = My.Resources.Tick
                            lbl_Status_FilingCabinetExists.Text = "CONNECTED"
                        End If
                    Loop
                    DrawerReader.Close()
                    drawerCommand.Connection.Close()
                Catch ex As OleDb.OleDbException
                    Step1_Picture.Image = My.Resources.Cross
                    cmdInstall_VFC.Enabled = False
                    drawerCommand.Connection.Close()
                    Exit Sub
                End Try

                ' An empty drawer table shows Import_Wizard modally, asks for a restart and then
                ' ends the application with End, so nothing after this runs.
                If DrawerCount = 0 Then
                    Dim Automated_Upgrade As New Import_Wizard
                    Automated_Upgrade.ShowDialog()
                    'Ask user to restart the VFC
                    MsgBox("Please restart the Virtual Filing Cabinet for these changes to take affect." & vbCr & vbCr & _
                           "The Virtual Filing Cabinet will now close", MsgBoxStyle.Information, "Import Wizard")
                    End
                End If

                Dim CabinetFolder = Nothing
                CabinetFolder = Dir(R_VFC_Location, FileAttribute.Directory)
                If CabinetFolder = Nothing Then
                End If
            End If
        Else
            ' No folder location is set: steps 2 and 3 fail and the folder button is highlighted
            ' as the next step.
            cmdInstall_VFC.BackColor = Color.Transparent
            cmdInstall_VFC.Enabled = False
            Step2_Picture.Image = My.Resources.Cross
            lbl_Status_FilingCabinetExists.Text = "NOT CREATED"
            Step3_Picture.Image = My.Resources.Cross
            cmdVFC_Location.BackColor = Color.LightSeaGreen
        End If


    End Sub

    ''' <summary>
    ''' Each button handler makes its change and then calls Wizard_Refresh, so the labels and icons
    ''' always match the new settings.
    ''' </summary>
    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        Wizard_Database()
        Wizard_Refresh()
    End Sub

    Private Sub cmdVFC_Location_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVFC_Location.Click
        Wizard_Network_Folder_Location()
        Wizard_Refresh()
    End Sub

    Private Sub cmdInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstall_VFC.Click
        Wizard_Verify_Network_Folders()
        Wizard_Refresh()
    End Sub

    Private Sub Installation_Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Wizard_Refresh()
    End Sub


    Private Sub Wizard1_CancelButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Wizard1.CancelButtonClick
        ' Me.Close does not stop this handler. The checks still run, and End terminates the whole
        ' application when either path is unset or the folder is missing; only if all of them pass
        ' does just the form close.
        Me.Close()
        If R_Database_Location = "" Then
            End
        End If
        If R_VFC_Location = "" Then
            End
        End If
        Dim VirtualFilingCabinet = Dir(R_VFC_Location, FileAttribute.Directory)
        If VirtualFilingCabinet = Nothing Then
            End
        End If
    End Sub
    Private Sub Wizard1_FinishButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Wizard1.FinishButtonClick
        ' Applies the same checks as Cancel, then also verifies every drawer folder before letting
        ' the application continue.
        Me.Close()
        If R_Database_Location = "" Then
            End
        End If
        If R_VFC_Location = "" Then
            End
        End If
        Dim VirtualFilingCabinet = Dir(R_VFC_Location, FileAttribute.Directory)
        If VirtualFilingCabinet = Nothing Then
            End
        End If

        Try
            Dim drawerCommand = New OleDb.OleDbCommand
            Dim objCmdDrawerRead = drawerCommand
            objCmdDrawerRead.Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
            objCmdDrawerRead.Connection.Open()
            objCmdDrawerRead.CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
            Dim DrawerReader = objCmdDrawerRead.ExecuteReader
            ' Only this variable is cleared. drawerCommand still holds the command, and its
            ' connection is closed below.
            objCmdDrawerRead = Nothing
            ' Starts False and is reset for each row, so it ends True only if every row's folder
            ' exists; an empty table also leaves it False.
            Dim AllDrawersFound As Boolean
            AllDrawersFound = False
            Do While DrawerReader.Read
                Dim DrawerFolder As String
                DrawerFolder = DrawerReader.Item("FullCategory")
                Dim folder As String = R_VFC_Location & "\"
                Dim FullFolder As String
                FullFolder = Dir(folder & DrawerFolder, FileAttribute.Directory)
                If FullFolder = Nothing Then
                    AllDrawersFound = False
                    Exit Do
                Else
                    AllDrawersFound = True
                End If
            Loop
            ' Any missing drawer, or a table with no drawers, ends the application.
            If AllDrawersFound = False Then
                End
            End If
            DrawerReader.Close()
            drawerCommand.Connection.Close()
        Catch ex As OleDb.OleDbException
            ' Database errors show the message and then end the application.
            MsgBox(ex.Message & vbCr & vbCr & "The Virtual Filing Cabinet will now close", MsgBoxStyle.Critical)
            End
        End Try
    End Sub

    Private Sub Wizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wizard1.Load
        ' The string that VersionCheck returns is not used here; only its effects on the buttons,
        ' the fields and the connection string matter.
        VersionCheck()
    End Sub
    ''' <summary>
    ''' These fields hold the registry values loaded by VersionCheck and updated by the browse
    ''' methods; Nothing or "" means the setting is unset.
    ''' </summary>
    Private R_Database_Location As String
    Private R_License_Number As String
    Private R_Licensed_To As String
    Private R_Licensed_Type As String
    Private R_VFC_Location As String
    Private Function VersionCheck()
        ' Both buttons start disabled, and only the three recognised licence types enable them
        ' again.
        cmdConnect.Enabled = False
        cmdVFC_Location.Enabled = False
        Dim objRegKey As RegistryKey
        Dim objRegKey4 As RegistryKey
        objRegKey4 = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' Opened read-only. If the VFC key is missing, objRegKey is Nothing and the first GetValue
        ' throws, which lands in the Catch that switches the form to first-install mode.
        objRegKey = objRegKey4.OpenSubKey("VFC")
        Try
            ' GetValue returns Nothing for a missing value, and the field then holds Nothing.
            R_Database_Location = objRegKey.GetValue("Database Location:")
            R_License_Number = objRegKey.GetValue("License Number")
            R_Licensed_To = objRegKey.GetValue("Licensed To:")
            R_Licensed_Type = objRegKey.GetValue("Licensed Type:")
            R_VFC_Location = objRegKey.GetValue("VFC Location:")
            ' The database location value doubles as a marker: "LICENSE ACTIVATED" means the
            ' licence has just been activated.
            If R_Database_Location = "LICENSE ACTIVATED" Then
                ' The license has just been activated: remove the evaluation files and show the quick setup steps.
                grpbox_Installed.Visible = False
                grpbox_Activated.Visible = True
                Dim VirtualFilingCabinetCount As Object
                ' After the user clicks OK, an existing cabinet folder is deleted permanently
                ' rather than sent to the Recycle Bin; any failure shows the error and ends the
                ' application.
                VirtualFilingCabinetCount = Dir(R_VFC_Location, FileAttribute.Directory)
                If VirtualFilingCabinetCount <> Nothing Then
                    Try
                        MsgBox("Thank you for registering the Virtual Filing Cabinet" & vbCr & vbCr & "Click OK to cleanup the evaluation files and start the Easy Setup Wizard.", MsgBoxStyle.OkOnly, R_Licensed_To)
                        My.Computer.FileSystem.DeleteDirectory(
                                R_VFC_Location,
                                Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Catch ex As Exception
                        MsgBox(ex.Message & vbCr & vbCr & "The Virtual Filing Cabinet will now Exit." & vbCr & vbCr & _
                               "Please close all applications and try again, if problem persists, please reboot your computer.", MsgBoxStyle.Critical)
                        End
                    End Try
                Else
                    'The VFC Hasn't been created yet.
                End If
                ' Both paths are cleared so the user must pick new ones, which means the
                ' connection string built below has an empty data source until a database is
                ' chosen.
                R_Database_Location = Nothing 'Clears path values as they are now coming from the new path.
                R_VFC_Location = Nothing
            End If

            ' The three paid licence types enable both buttons and use a plain connection string.
            ' Any other value, including Nothing, returns "Trial", leaves the buttons disabled and
            ' adds a Jet workgroup file, VFCc.dll in the application folder, to the connection
            ' string.
            Select Case R_Licensed_Type
                Case "The Personal Virtual Filing Cabinet"
                    cmdConnect.Enabled = True
                    cmdVFC_Location.Enabled = True
                    VersionCheck = "Personal"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case "The Professional Virtual Filing Cabinet"
                    cmdConnect.Enabled = True
                    cmdVFC_Location.Enabled = True
                    VersionCheck = "Professional"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case "The Small Business Virtual Filing Cabinet"
                    cmdConnect.Enabled = True
                    cmdVFC_Location.Enabled = True
                    VersionCheck = "Small Business"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case Else
                    VersionCheck = "Trial"
                    ' "&&" shows a single ampersand in the group box caption.
                    grpbox_Installed.Text = "The Database && Network Path settings are Disabled in the Evaluation Version."
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & _
                                                ";Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=YOUR_PASSWORD;User ID=YOUR_USER_ID;Jet OLEDB:System database=" & _
                                                My.Application.Info.DirectoryPath & "\VFCc.dll"
            End Select
        Catch ex As Exception
            ' Any exception, such as a missing registry key, shows the activation panel with
            ' first-install wording and leaves NetworkDBConnectionString unchanged.
            grpbox_Installed.Visible = False
            grpbox_Activated.Visible = True
            Label6.Visible = False
            Label7.Text = "Please select The Virtual Filing Cabinet folder on your network."
            VersionCheck = "Installation"
        End Try
    End Function

    Private Sub cmd_Install_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Install.Click

        ' Picks the folder through Wizard_Network_Folder_Location. If the dialog is cancelled, a
        ' location that was already set is still used; only an unset location stops here.
        Wizard_Network_Folder_Location()
        If R_VFC_Location = "" Then
            Exit Sub
        End If
        ' Creates the Required Files and Database folders when missing; the second SetAttr
        ' replaces the first, so each folder ends up System plus Hidden.
        Dim VirtualFilingCabinet = Dir(R_VFC_Location & "\Required Files", FileAttribute.Directory)
        If VirtualFilingCabinet = Nothing Then
            MkDir(R_VFC_Location & "\Required Files")
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System)
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        Else
        End If
        VirtualFilingCabinet = Nothing
        VirtualFilingCabinet = Dir(R_VFC_Location & "\Required Files\Database", FileAttribute.Directory)
        If VirtualFilingCabinet = Nothing Then
            MkDir(R_VFC_Location & "\Required Files\Database")
            SetAttr(R_VFC_Location & "\Required Files\Database", FileAttribute.System)
            SetAttr(R_VFC_Location & "\Required Files\Database", FileAttribute.System Or FileAttribute.Hidden)
        Else
        End If
        Dim Database_File = R_VFC_Location & "\Required Files\Database\VFC.mdb"
        VirtualFilingCabinet = Nothing
        ' Dir with the Hidden attribute also finds a hidden file, so an existing database is kept;
        ' otherwise the template from the application's Resources folder is copied in and hidden.
        VirtualFilingCabinet = Dir(Database_File, FileAttribute.Hidden)
        If VirtualFilingCabinet = Nothing Then
            FileCopy(My.Application.Info.DirectoryPath & "\Resources\VFC.mdb", Database_File)
            SetAttr(Database_File, FileAttribute.Hidden)
        Else
            'Database file already exists.
        End If

        'Write new location to the Windows Registry
        Dim objRegKey3 As RegistryKey
        Dim objRegKey2 As RegistryKey
        objRegKey2 = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        objRegKey3 = objRegKey2.CreateSubKey("VFC")

        'Update variables with new value
        R_Database_Location = Database_File
        'Write new value to registry
        objRegKey3.SetValue("Database Location:", Database_File)
        objRegKey3.Close()
        objRegKey2.Close()
        'Resets the DBConnection string to match the new Data soure.
        NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
        ' Redraws the status for the new paths, then swaps the activation panel back to the
        ' installed view.
        Wizard_Refresh()
        grpbox_Activated.Visible = False
        grpbox_Installed.Visible = True
    End Sub
End Class
