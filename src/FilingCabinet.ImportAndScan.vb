Option Compare Text
Imports System.IO
Imports Microsoft.Win32
Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

    Private Sub mnu_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Import.Click

        Dim Import As New Import_Wizard
        Import.ShowDialog()
        ' Runs only after the modal wizard closes, so imported files show.
        Refresh_VFC()


    End Sub
    Private Sub btn_Scan_Camera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Scan_Camera.Click
        'Use the VFC methods to scan a file into the vfc rather than the folder or cabinet
        Try
            Dim Scan_Folder As Object
            ' Opened writable because both values are written back.
            Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Photo Acquisition\Scanner", True)
            Dim Filename_Template As Object = reg.GetValue("FilenameTemplate")
            ' collect some info from the registry. the filenameTemplate and getting the nameTemplate from it
            Dim name As String

            'set the name of the camera push scanned files to the vfc
            Scan_Folder = FileView1.CurrentFolder

            Dim pos As Int32
            Dim letter As String
            pos = 0
            letter = "$"
            'grab the info from the scan dialog and the telling the content the template of the name for all imports from the scanner
            pos = InStr(Filename_Template, letter)
            ' With no "$" in the template, neither registry value is changed and the wizard still
            ' starts.
            If pos > 0 Then
                ' Keeps the template from its first "$" to the end and puts the viewed folder in
                ' front, so a template "Scan$x" becomes "C:\Docs\$x" for folder C:\Docs.
                name = Scan_Folder & "\" & Mid(Filename_Template, pos)
                reg.SetValue("FilenameTemplate", name)
                reg.SetValue("RootDirectory", Scan_Folder)
            End If
            'start the scanner and camera wizard
            System.Diagnostics.Process.Start(System.Environment.GetEnvironmentVariable("WINDIR") & "\system32\wiaacmgr.exe")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Unable to start the scanner at this time...")
        End Try
    End Sub
End Class
