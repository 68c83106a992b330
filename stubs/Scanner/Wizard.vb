' Stands in for the Windows Scanner and Camera Wizard (wiaacmgr.exe), a device program this machine
' lacks: it shows the folder the program pointed it at, where the wizard would save the scans.
Imports Microsoft.Win32
Imports System.Windows.Forms

Module Wizard
    Sub Main()
        ' Mono writes a program's registry changes to its files a few seconds later.
        Threading.Thread.Sleep(5000)
        Dim scanner As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Photo Acquisition\Scanner")
        MessageBox.Show("Scans will be saved in " & scanner.GetValue("RootDirectory") & " as " & scanner.GetValue("FilenameTemplate"), "Scanner and Camera Wizard")
    End Sub
End Module
