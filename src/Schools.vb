Imports Microsoft.Win32

Public Class Schools

    Private Sub btn_FileFinder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FileFinder.Click
        ' A FileFinder database holds the same tables this program reads.
        Dim Database_Browse As New OpenFileDialog
        Database_Browse.Filter = "FileFinder Database (*.mdb)|*.mdb|All Files (*.*)|*.*"
        If Database_Browse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Create_Cabinet(Database_Browse.FileName)
        End If
    End Sub

    Private Sub btn_Sample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sample.Click
        ' The sample school database is the evaluation database in the application folder.
        Create_Cabinet(My.Application.Info.DirectoryPath + "\" + "VFC.dll")
    End Sub

    ''' <summary>
    ''' Stores the database and the cabinet folder, makes the folder and creates the cabinet, as
    ''' the first start does for the evaluation cabinet.
    ''' </summary>
    Private Sub Create_Cabinet(ByVal Database_File As String)
        Dim Local_1x As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True).CreateSubKey("VFC")
        Dim R_VFC_Location As String = Local_1x.GetValue("VFC Location:", Strings.Left(My.Application.Info.DirectoryPath, 3) + "The Virtual Filing Cabinet")
        Local_1x.SetValue("Database Location:", Database_File)
        Local_1x.SetValue("VFC Location:", R_VFC_Location)
        If Dir(R_VFC_Location, FileAttribute.Directory) = "" Then
            MkDir(R_VFC_Location)
        End If
        Word_Generator.Create_VFC()
        Me.Close()
    End Sub
End Class
