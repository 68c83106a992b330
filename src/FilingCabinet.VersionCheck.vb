' Decides which edition the application runs as and prepares the main form and its database
' connection from settings stored under HKEY_LOCAL_MACHINE\SOFTWARE\VFC. VersionCheck loads those
' values into the shared R_ fields and opens the Installation_Wizard or Upgrade dialogs when
' values are missing or stale. After each dialog it rereads the registry so that anything the
' dialog saved takes effect. It then builds NetworkDBConnectionString and confirms that every
' drawer folder listed in the database exists under the cabinet folder. Any exception drops into a
' first-run branch that sets up an evaluation cabinet, and the returned key names the edition,
' falling back to "Trial".
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Data.OleDb

Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an empty string and has no other effect.
    ''' </summary>
    Private Function GoogleSearch()
        GoogleSearch = ""
    End Function
    ''' <summary>
    ''' Returns "Personal", "Small Business", "Professional" or "Trial", and as side effects sets
    ''' the R_ fields, NetworkDBConnectionString, the form title, the tray balloon text and whether
    ''' the Upgrade menu is visible.
    ''' </summary>
    Private Function VersionCheck()

        ' Stays "Trial" unless all five license checks pass and the stored type matches one of the
        ' three editions; an exception anywhere in the Try resets it to "Trial" in the Catch.
        Dim N_License_Key As Object = "Trial"

        Dim Local_1 As RegistryKey
        Dim Location1 As RegistryKey
        ' SOFTWARE is opened writable because the license-type update further down creates or
        ' opens VFC through this same key.
        Location1 = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' On a first run the VFC key is absent, so Local_1 is Nothing and the first GetValue
        ' throws, which sends control to the evaluation setup in the Catch.
        Local_1 = Location1.OpenSubKey("VFC")

        Try
            R_Database_Location = Local_1.GetValue("Database Location:")
            R_License_Number = Local_1.GetValue("License Number:")
            R_Licensed_To = Local_1.GetValue("Licensed To:")
            R_Licensed_Type = Local_1.GetValue("Licensed Type:")
            R_VFC_Location = Local_1.GetValue("VFC Location:")

            ' With no database location, nothing else is trusted: the wizard runs and all five
            ' values are reloaded, but the license evaluation is skipped, so the key stays "Trial"
            ' and NetworkDBConnectionString keeps its prior value.
            If R_Database_Location = Nothing Then
                Dim Change_New_Installation As New Installation_Wizard
                Change_New_Installation.TopLevel = True
                Change_New_Installation.ShowDialog()
                R_Database_Location = Local_1.GetValue("Database Location:")
                R_License_Number = Local_1.GetValue("License Number:")
                R_Licensed_To = Local_1.GetValue("Licensed To:")
                R_Licensed_Type = Local_1.GetValue("Licensed Type:")
                R_VFC_Location = Local_1.GetValue("VFC Location:")
            Else
                ' A license number without a licensee name goes to the warning branch; with no
                ' license number at all the program runs as an evaluation.
                If R_License_Number <> Nothing Then
                    If R_Licensed_To <> Nothing Then
                        Dim StrN_License_Number1 As Object
                        Dim StrN_License_Number2 As Object
                        Dim StrN_License_Number3 As Object
                        Dim StrN_License_Number4 As Object
                        Dim StrN_License_Number5 As Object

                        ' The key is cut into five 5-character chunks at positions 1, 6, 11, 16
                        ' and 21; a 12-character key gives chunks of 5, 5 and 2 characters and two
                        ' empty ones, because Mid returns "" past the end.
                        StrN_License_Number1 = Strings.Left(R_License_Number, 5)
                        StrN_License_Number2 = Mid(R_License_Number, 6, 5)
                        StrN_License_Number3 = Mid(R_License_Number, 11, 5)
                        StrN_License_Number4 = Mid(R_License_Number, 16, 5)
                        StrN_License_Number5 = Mid(R_License_Number, 21, 5)

                        Dim StrN_Licensed_To1 As Object
                        Dim StrN_Licensed_To2 As Object
                        Dim StrN_Licensed_To3 As Object
                        Dim StrN_Licensed_To4 As Object
                        Dim StrN_Licensed_To5 As Object

                        ' The licensee name is chunked the same way, so chunk n of the key is
                        ' always paired with chunk n of the name.
                        StrN_Licensed_To1 = Strings.Left(R_Licensed_To, 5)
                        StrN_Licensed_To2 = Mid(R_Licensed_To, 6, 5)
                        StrN_Licensed_To3 = Mid(R_Licensed_To, 11, 5)
                        StrN_Licensed_To4 = Mid(R_Licensed_To, 16, 5)
                        StrN_Licensed_To5 = Mid(R_Licensed_To, 21, 5)

                        ' The checks run in order and stop at the first one that returns False;
                        ' that empty branch leaves the key at "Trial" and changes neither the form
                        ' nor the connection string, and only when all five pass does the Else
                        ' run.
                        If The_Basilator1(StrN_License_Number1, StrN_Licensed_To1) = False Then
                        ElseIf The_Basilator2(StrN_License_Number2, StrN_Licensed_To2) = False Then
                        ElseIf The_Basilator3(StrN_License_Number3, StrN_Licensed_To3) = False Then
                        ElseIf The_Basilator4(StrN_License_Number4, StrN_Licensed_To4) = False Then
                        ElseIf The_Basilator5(StrN_License_Number5, StrN_Licensed_To5) = False Then
                        Else
                            ' The stored type is brought into line with LicenseType and written
                            ' back, so the Select below works on LicenseType rather than on
                            ' whatever the registry held.
                            If R_Licensed_Type <> LicenseType Then
                                R_Licensed_Type = LicenseType
                                Dim Local_1a As RegistryKey
                                ' CreateSubKey on the writable SOFTWARE key opens the existing VFC
                                ' key for writing; Local_1 was opened read-only and cannot be used
                                ' for SetValue.
                                Local_1a = Location1.CreateSubKey("VFC")
                                Local_1a.SetValue("Licensed Type:", LicenseType)
                            End If
                            ' This marker value in the database location means a license is
                            ' recorded but no database has been chosen yet, so the wizard runs and
                            ' the reread values, including the type, feed the Select.
                            If R_Database_Location = "LICENSE ACTIVATED" Then
                                Dim Change_New_Installation As New Installation_Wizard
                                Change_New_Installation.TopLevel = True
                                Change_New_Installation.ShowDialog()
                                R_Database_Location = Local_1.GetValue("Database Location:")
                                R_License_Number = Local_1.GetValue("License Number:")
                                R_Licensed_To = Local_1.GetValue("Licensed To:")
                                R_Licensed_Type = Local_1.GetValue("Licensed Type:")
                                R_VFC_Location = Local_1.GetValue("VFC Location:")
                            End If
                            ' Only these three exact type strings count as licensed; any other
                            ' text, including the "Trial" written in the Catch, falls to Case
                            ' Else.
                            Select Case R_Licensed_Type
                                ' Personal is the one licensed edition that keeps the Upgrade menu
                                ' visible.
                                Case "The Personal Virtual Filing Cabinet"
                                    N_License_Key = "Personal"
                                    Me.mnu_Upgrade.Visible = True
                                    Me.ShellNotifyIcon1.BalloonText = R_Licensed_To + " - Personal Virtual Filing Cabinet"
                                    Me.Text = R_Licensed_To + " - Personal Virtual Filing Cabinet"
                                    ' Licensed editions connect with only a data source, while
                                    ' every trial path also names a user, a password and the
                                    ' workgroup file VFCc.dll in the program folder.
                                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + R_Database_Location + ";"

                                Case "The Small Business Virtual Filing Cabinet"
                                    N_License_Key = "Small Business"
                                    Me.mnu_Upgrade.Visible = False
                                    Me.ShellNotifyIcon1.BalloonText = R_Licensed_To + " - Small Business Virtual Filing Cabinet"
                                    Me.Text = R_Licensed_To + " - Small Business Virtual Filing Cabinet"
                                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + R_Database_Location + ";"

                                Case "The Professional Virtual Filing Cabinet"
                                    N_License_Key = "Professional"
                                    Me.mnu_Upgrade.Visible = False
                                    Me.ShellNotifyIcon1.BalloonText = R_Licensed_To + " - Professional Virtual Filing Cabinet"
                                    Me.Text = R_Licensed_To + " - Professional Virtual Filing Cabinet"
                                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + R_Database_Location + ";"
                                ' An unrecognised type after passing all five checks is treated
                                ' like a tampered license: warning, trial key and trial connection
                                ' string.
                                Case Else
                                    MsgBox("Please register, software piracy is theft & illegal.  We have offered a free trial of our software, but your system indicates that you have taken advantage of that goodwill.  If you like our software, purchase it.", MsgBoxStyle.Exclamation, "COPYRIGHT INFRINGEMENT DETECTED")
                                    N_License_Key = "Trial"
                                    R_Licensed_To = "PURCHASE OR UNINSTALL THIS SOFTWARE!"
                                    Me.mnu_Upgrade.Visible = True
                                    Me.ShellNotifyIcon1.BalloonText = "The Bluegate Software Virtual Filing Cabinet - TRIAL VERSION"
                                    Me.Text = "The Bluegate Software Virtual Filing Cabinet - TRIAL VERSION"
                                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + R_Database_Location + ";" + "Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=DB_PASSWORD_PLACEHOLDER;User ID=OfficeStaff;Jet OLEDB:System database=" + My.Application.Info.DirectoryPath + "\" + "VFCc.dll"
                            End Select
                        End If
                    Else
                        ' Same handling as Case Else, reached when a license number exists but no
                        ' licensee name does.
                        MsgBox("Please register, software piracy is theft & illegal.  We have offered a free trial of our software, but your system indicates that you have taken advantage of that goodwill.  If you like our software, purchase it.", MsgBoxStyle.Exclamation, "COPYRIGHT INFRINGEMENT DETECTED")
                        N_License_Key = "Trial"
                        R_Licensed_To = "PURCHASE OR UNINSTALL THIS SOFTWARE!"
                        Me.mnu_Upgrade.Visible = True
                        Me.ShellNotifyIcon1.BalloonText = "The Bluegate Software Virtual Filing Cabinet - TRIAL VERSION"
                        Me.Text = "The Bluegate Software Virtual Filing Cabinet - TRIAL VERSION"
                        NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + R_Database_Location + ";" + "Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=DB_PASSWORD_PLACEHOLDER;User ID=OfficeStaff;Jet OLEDB:System database=" + My.Application.Info.DirectoryPath + "\" + "VFCc.dll"
                    End If

                Else
                    ' Evaluation path: the trial settings are applied first so they hold even if
                    ' the Upgrade dialog is closed without registering.
                    N_License_Key = "Trial"
                    R_Licensed_To = "Evaluation Version"
                    Me.mnu_Upgrade.Visible = True
                    Me.ShellNotifyIcon1.BalloonText = "The Bluegate Software Virtual Filing Cabinet - TRIAL VERSION"
                    Me.Text = "The Bluegate Software Virtual Filing Cabinet - TRIAL VERSION"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + R_Database_Location + ";" + "Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=DB_PASSWORD_PLACEHOLDER;User ID=OfficeStaff;Jet OLEDB:System database=" + My.Application.Info.DirectoryPath + "\" + "VFCc.dll"

                    ' After the modal Upgrade dialog closes, only the licensee name is reread; the
                    ' returned key remains "Trial" and the title set above is not changed.
                    Dim UpgradeForm As New Upgrade
                    UpgradeForm.ShowDialog()
                    Dim L_Licensed_To As String
                    L_Licensed_To = Local_1.GetValue("Licensed To:")
                    If L_Licensed_To <> Nothing Then
                        R_Licensed_To = L_Licensed_To
                    End If
                End If
            End If

            ' Runs after every license path to confirm the cabinet folder; a missing value reopens
            ' the wizard and reloads all five settings.
            If R_VFC_Location = Nothing Then
                Dim Change_New_Installation As New Installation_Wizard
                Change_New_Installation.TopLevel = True
                Change_New_Installation.ShowDialog()
                R_Database_Location = Local_1.GetValue("Database Location:")
                R_License_Number = Local_1.GetValue("License Number:")
                R_Licensed_To = Local_1.GetValue("Licensed To:")
                R_Licensed_Type = Local_1.GetValue("Licensed Type:")
                R_VFC_Location = Local_1.GetValue("VFC Location:")
            Else
                ' Dir returns the folder name when it exists and an empty string when it does not,
                ' and that empty string compares equal to Nothing here.
                Dim StrN_Directory As Object = Dir(R_VFC_Location, FileAttribute.Directory)
                If StrN_Directory = Nothing Then
                    Dim Change_New_Installation As New Installation_Wizard
                    Change_New_Installation.TopLevel = True
                    Change_New_Installation.ShowDialog()
                    R_Database_Location = Local_1.GetValue("Database Location:")
                    R_License_Number = Local_1.GetValue("License Number:")
                    R_Licensed_To = Local_1.GetValue("Licensed To:")
                    R_Licensed_Type = Local_1.GetValue("Licensed Type:")
                    R_VFC_Location = Local_1.GetValue("VFC Location:")
                Else
                    ' Each drawer recorded in the database must have a matching folder, e.g.
                    ' R_VFC_Location "D:\Cabinet" with FullCategory "Finance\Invoices" checks
                    ' "D:\Cabinet\Finance\Invoices".
                    Try
                        Dim objCommandNETWORK As New OleDbCommand
                        With objCommandNETWORK
                            .Connection = New OleDbConnection(NetworkDBConnectionString)
                            .Connection.Open()
                            .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                        End With
                        Dim SearchResults As OleDbDataReader = objCommandNETWORK.ExecuteReader()
                        ' Result starts False, so an empty Filing_Cabinet_Drawers table also sends
                        ' the user to the wizard.
                        Dim Result As Boolean = False
                        While SearchResults.Read()
                            Dim TestSearch As String = SearchResults.Item("FullCategory")
                            Dim StrN_BankID As String
                            StrN_BankID = R_VFC_Location + "\"
                            ' The loop stops at the first missing folder, so a single absent
                            ' drawer is enough to trigger the wizard.
                            Dim StrC_Directory As Object = Dir(StrN_BankID + TestSearch, FileAttribute.Directory)
                            If StrC_Directory = Nothing Then
                                Result = False
                                Exit While
                            Else
                                Result = True
                            End If
                        End While
                        ' Unlike the OleDbException path below, this path reloads all five
                        ' settings after the wizard closes.
                        If Result = False Then
                            Dim Change_New_Installation As New Installation_Wizard
                            Change_New_Installation.TopLevel = True
                            Change_New_Installation.ShowDialog()
                            R_Database_Location = Local_1.GetValue("Database Location:")
                            R_License_Number = Local_1.GetValue("License Number:")
                            R_Licensed_To = Local_1.GetValue("Licensed To:")
                            R_Licensed_Type = Local_1.GetValue("Licensed Type:")
                            R_VFC_Location = Local_1.GetValue("VFC Location:")
                        End If
                        ' The reader is closed before its connection; both stay open while the
                        ' wizard dialog is shown.
                        SearchResults.Close()
                        objCommandNETWORK.Connection.Close()
                    Catch ex As OleDbException
                        ' A failed open or query, for example an unreachable network database,
                        ' shows the provider message and reopens the wizard without rereading the
                        ' registry.
                        MsgBox(ex.Message + vbCr + vbCr + "Are you connected to the network?", MsgBoxStyle.Critical)
                        Dim Change_New_Installation1 As New Installation_Wizard
                        Change_New_Installation1.TopLevel = True
                        Change_New_Installation1.ShowDialog()
                    End Try
                End If
            End If


        Catch exrtyu As Exception
            ' The first three characters of the program folder are its drive root, so
            ' "C:\Apps\VFC" gives "C:\The Virtual Filing Cabinet".
            R_VFC_Location = Strings.Left(My.Application.Info.DirectoryPath, 3) + "The Virtual Filing Cabinet"
            ' Reached for any exception in the Try, including the missing VFC key on a first run;
            ' answering No leads to the other setup choices below.
            Dim MsgB As Object = MsgBox("To finalise setup of the evaluation version, The Virtual Filing Cabinet needs to create the evaluation filing cabinet on your computer." + vbCr + vbCr + "Would you like to do this now?", MsgBoxStyle.YesNo, "Create the Evaluation Filing Cabinet now?")
            If MsgB = MsgBoxResult.Yes Then
                Dim Local_1x As RegistryKey
                Dim Location1x As RegistryKey
                ' A fresh writable chain is opened because Location1 and Local_1 may be the source
                ' of the failure.
                Location1x = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
                Local_1x = Location1x.CreateSubKey("VFC")
                ' The evaluation database is VFC.dll in the program folder, stored alongside the
                ' cabinet folder so later runs take the normal path.
                R_Database_Location = My.Application.Info.DirectoryPath + "\" + "VFC.dll"
                Local_1x.SetValue("Database Location:", R_Database_Location)
                Local_1x.SetValue("VFC Location:", R_VFC_Location)
                ' MkDir runs only when Dir reports no such folder, so an existing cabinet folder
                ' is left as it is.
                Dim StrC_Directory As Object = Dir(R_VFC_Location, FileAttribute.Directory)
                If StrC_Directory = Nothing Then
                    MkDir(R_VFC_Location)
                End If
                Dim WordG As New Word_Generator
                WordG.TopLevel = True
                WordG.Refresh()
                ' Create_VFC is called through the type name rather than through the WordG
                ' instance, which is released straight afterwards.
                Word_Generator.Create_VFC()
                WordG = Nothing
            Else
                MsgB = Nothing
                ' Declining the evaluation cabinet offers the wizard for an existing network
                ' installation, then the Schools import, and finally the wizard again, so every
                ' answer ends in a dialog.
                MsgB = MsgBox("Would you like to connect to an EXISTING installation of The Virtual Filing Cabinet on your network?", MsgBoxStyle.YesNo, "Connect to an EXISTING INSTALLATION now?")
                If MsgB = MsgBoxResult.Yes Then
                    Dim Change_New_Installation1 As New Installation_Wizard
                    Change_New_Installation1.TopLevel = True
                    Change_New_Installation1.ShowDialog()
                Else
                    MsgB = Nothing
                    MsgB = MsgBox("Would you like to IMPORT from FileFinder, FileFinder 2.0 or use the sample school database?", MsgBoxStyle.YesNo, "Victorian Schools Import Options?")
                    If MsgB = MsgBoxResult.Yes Then
                        Dim TheSchools As New Schools
                        TheSchools.TopLevel = True
                        TheSchools.ShowDialog()
                    Else
                        Dim Change_New_Installation1 As New Installation_Wizard
                        Change_New_Installation1.TopLevel = True
                        Change_New_Installation1.ShowDialog()


                    End If
                End If
            End If
            ' Registry.GetValue keeps the current value as its default when the value name is
            ' absent; if the VFC key itself does not exist it returns Nothing instead.
            R_Database_Location = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\VFC", "Database Location:", R_Database_Location)
            R_VFC_Location = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\VFC", "VFC Location:", R_VFC_Location)
            ' Whatever setup route was taken, the trial connection string with the VFCc.dll
            ' workgroup file is used for the rest of this run.
            NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + R_Database_Location + ";" + "Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=DB_PASSWORD_PLACEHOLDER;User ID=OfficeStaff;Jet OLEDB:System database=" + My.Application.Info.DirectoryPath + "\" + "VFCc.dll"


            ' License fields are blanked and the type set to "Trial", which later falls to Case
            ' Else if these values are read back.
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            N_License_Key = "Trial"
        End Try

        ' Hands the edition key to the caller after all dialogs have closed.
        VersionCheck = N_License_Key

    End Function

End Class
