Imports Microsoft.Win32
Imports Virtual_Filing_Cabinet

' Job 16: the licence entry in the evaluation's Upgrade dialog refuses an incomplete or wrong key.
<Collection("UI")>
Public Class LicenceTests
    ''' <summary>
    ''' Two refusals come from the same Upgrade dialog. The first click has only three digits in
    ''' License3, so the details are incomplete. The second click has letters in License1 and
    ''' License3, so the key is wrong. Continue is pressed only after both attempts.
    ''' </summary>
    <Fact>
    Public Sub AnIncompleteOrWrongKeyIsRefusedAndNothingIsStored()
        Cabinet()
        MainWindow(CType(Sub(d As Form)
                             Dim licence = DirectCast(d, Upgrade).SD_License1
                             licence.License_Text.Text = "A Tester"
                             licence.License3.Text = "123"
                             licence.Button1.PerformClick()
                             ' Letters never match the key's digits, so this key is wrong whatever the rest.
                             licence.License3.Text = "ZZZZZ"
                             licence.License1.Text = "ZZZZZ"
                             licence.Button1.PerformClick()
                             DirectCast(d, Upgrade).btn_Continue.PerformClick()
                         End Sub, Action(Of Form)))
        ' The incomplete-details message is matched by its end only, while the wrong-key message
        ' must be a whole recorded entry.
        Assert.Contains(Seen, Function(s) s.EndsWith("Please complete all details..."))
        Assert.Contains("Invalid License: Please Check the Details...", Seen)
        ' OpenSubKey returns Nothing for a missing key, so the check depends on the SOFTWARE\VFC
        ' key already existing. Any value whose name starts with "Licens" would mean a refused key
        ' was stored.
        Dim key = Registry.LocalMachine.OpenSubKey("SOFTWARE\VFC")
        Assert.DoesNotContain(key.GetValueNames(), Function(n) n.StartsWith("Licens"))
    End Sub

    <Fact>
    Public Sub UpgradeShowsTheWholeLicenceEntry()
        Cabinet()
        Dim cut As New List(Of String)
        MainWindow(CType(Sub(d As Form)
                             Dim upgrade = DirectCast(d, Upgrade)
                             ' ClientRectangle and Bounds are both in the parent's client
                             ' coordinates, so Contains tells whether each control lies wholly
                             ' inside its parent. Offenders are kept with their bounds so a
                             ' failure shows where they sit.
                             For Each c As Control In {upgrade.SD_License1.Button1, upgrade.SD_License1.LinkLabel1, upgrade.SD_License1, upgrade.btn_Continue}
                                 If Not c.Parent.ClientRectangle.Contains(c.Bounds) Then cut.Add(c.Name & c.Bounds.ToString())
                             Next
                             ' A button can sit inside the dialog and still cover the licence
                             ' panel, so overlap is checked on its own.
                             If upgrade.btn_Continue.Bounds.IntersectsWith(upgrade.SD_License1.Bounds) Then cut.Add("btn_Continue")
                             d.Close()
                         End Sub, Action(Of Form)))
        Assert.Empty(cut)
    End Sub
End Class
