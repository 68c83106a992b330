Imports Microsoft.Win32

''' <summary>
''' Validates a 25-character key, typed into five 5-character boxes, against the licensee name in
''' License_Text, and records an accepted license under HKLM\SOFTWARE. On load, VersionCheck copies
''' the stored registry values into the R_ fields. Any saved name and key are then shown again, or
''' fixed evaluation placeholders are shown instead. Process_License checks the box lengths, cuts
''' the name into five 5-character slices and passes each box with its slice to one of five
''' checkers. The first checker chooses the license type into the shared LicenseType field, which
''' the other four depend on, and each checker turns its slice into five digits through five lookup
''' tables before comparing a scaled quotient with the box. When all five pass, the values are
''' written to the registry and the process usually ends.
''' </summary>
Public Class SD_License
    'Main Database Settings
    Dim R_Database_Location As String
    ''' <summary>
    ''' These R_ fields are filled by VersionCheck during Load and are not refreshed afterwards, so
    ''' Process_License sees whatever the registry held when the form opened, or empty strings if
    ''' reading failed.
    ''' </summary>
    Dim R_License_Number As String
    Dim R_Licensed_To As String
    Dim R_Licensed_Type As String
    Dim R_VFC_Location As String
    'Hidden License Holders
    Dim Lic1
    Dim Lic2
    Dim Lic3
    Dim Lic4
    Dim Lic5
    ''' <summary>
    ''' Shared between the checkers. The_Basilator1 clears it and, on success, sets one of three
    ''' type strings. The_Basilator2 to 5 branch on it and Process_License writes it to the
    ''' registry, so calling those later checkers first leaves them matching no case and returning
    ''' False.
    ''' </summary>
    Dim LicenseType
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The TextChanged handlers move focus to this button once the fifth box is full.
        Process_License()
    End Sub
    ''' <summary>
    ''' Checks in a fixed order (lengths, then the five checkers in sequence) and stops at the first
    ''' failure, selecting the offending box so it can be retyped. The sequence matters because
    ''' The_Basilator1 must set LicenseType before the others run.
    ''' </summary>
    Private Sub Process_License()
        'Check the Length of the Licensed Inputs
        'Check License One
        Dim a = License1.Text
        Dim b = License2.Text
        Dim c = License3.Text
        Dim d = License4.Text
        Dim e = License5.Text

        ' Len counts characters, so only exactly five passes. An empty box gives 0 and is rejected
        ' here, before any slicing or checking happens.
        If Len(a) <> 5 Then
            License1.SelectAll()
            MsgBox("Please complete all details...")
            Exit Sub
        End If
        'Check License Two
        If Len(b) <> 5 Then
            License2.SelectAll()
            MsgBox("Please complete all details...")
            Exit Sub
        End If
        'Check License Three
        If Len(c) <> 5 Then
            License3.SelectAll()
            MsgBox("Please complete all details...")
            Exit Sub
        End If
        'Check License Four
        If Len(d) <> 5 Then
            License4.SelectAll()
            MsgBox("Please complete all details...")
            Exit Sub
        End If
        'Check License Five
        If Len(e) <> 5 Then
            License5.SelectAll()
            MsgBox("Please complete all details...")
            Exit Sub
        End If

        'First- The Length and amount of inputs is correct
        'Jumble the Numbers from the License Text Key
        'Jumble One
        Dim JA = Strings.Left(License_Text.Text, 5)
        'Jumble Two
        Dim JB = Mid(License_Text.Text, 6, 5)
        'Jumble Three
        Dim JC = Mid(License_Text.Text, 11, 5)
        'Jumble Four
        Dim JD = Mid(License_Text.Text, 16, 5)
        'Jumble Five
        Dim JE = Mid(License_Text.Text, 21, 5)

        'Now check that the Jumbles match the text
        'Check Jumble One
        If The_Basilator1(a, JA) = False Then
            ' JA to JE are consecutive slices of License_Text covering characters 1–5, 6–10,
            ' 11–15, 16–20 and 21–25. For a name shorter than 25, Mid returns short or empty
            ' slices, and their missing characters fall to the lookup tables' Case Else digits
            ' instead of raising an error.
            License1.SelectAll()
            MsgBox("Please Check the Details...", MsgBoxStyle.Critical, "Invalid License")
            Exit Sub
        End If
        'Check Jumble Two
        If The_Basilator2(b, JB) = False Then
            License2.SelectAll()
            MsgBox("Please Check the Details...", MsgBoxStyle.Critical, "Invalid License")
            Exit Sub
        End If
        'Check Jumble Three
        If The_Basilator3(c, JC) = False Then
            License3.SelectAll()
            MsgBox("Please Check the Details...", MsgBoxStyle.Critical, "Invalid License")
            Exit Sub
        End If
        'Check Jumble Four
        If The_Basilator4(d, JD) = False Then
            License4.SelectAll()
            MsgBox("Please Check the Details...", MsgBoxStyle.Critical, "Invalid License")
            Exit Sub
        End If
        'Check Jumble Five
        If The_Basilator5(e, JE) = False Then
            License5.SelectAll()
            MsgBox("Please Check the Details...", MsgBoxStyle.Critical, "Invalid License")
            Exit Sub
        End If
        ' Reached only when all five checks have passed.
        Dim SubKey As RegistryKey
        Dim SubKey1 As RegistryKey
        Dim SubKey2 As RegistryKey
        Dim SubKey3 As RegistryKey
        Dim SubKey4 As RegistryKey
        Dim SubKey5 As RegistryKey

        ' Opens HKLM\SOFTWARE with write access, which the process must be allowed to have. Every
        ' value below goes into the one subkey created from it.
        Dim VFCKey As RegistryKey = _
        Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        'Sub Key 0
        SubKey = VFCKey.CreateSubKey("VFC")
        ' CreateSubKey opens the subkey when it already exists, so each repeated call below
        ' returns a handle to the same key, not a new one.
        SubKey.SetValue("Licensed To:", License_Text.Text)
        'SubKey 1
        SubKey1 = VFCKey.CreateSubKey("VFC")
        ' Stores the five boxes joined as one 25-character string, which SD_License_Load splits
        ' back at offsets 1, 6, 11, 16 and 21.
        SubKey1.SetValue("License Number:", a & b & c & d & e)
        'SubKey 2
        SubKey2 = VFCKey.CreateSubKey("VFC")
        ' This is the type The_Basilator1 chose during this same run.
        SubKey2.SetValue("Licensed Type:", LicenseType)
        'SubKey 3
        SubKey3 = VFCKey.CreateSubKey("VFC")
        ' SetValue stores a non-string object such as this Version as its string form.
        SubKey3.SetValue("Version:", My.Application.Info.Version)

        'Check the R_Database Locate
        If Strings.Right(R_Database_Location, 4) = ".mdb" Then
            ' If the database location read at Load ends in .mdb, acceptance stops here. Database
            ' Location and VFC Location keep their old values, License5 stays visible and the form
            ' keeps running. Any other value, including the empty string left by a failed read,
            ' continues below.
            MsgBox("Your License has been Accepted", MsgBoxStyle.Information, "Thank You")
            Exit Sub
        End If

        'SubKey 4
        SubKey4 = VFCKey.CreateSubKey("VFC")
        ' Replaces the stored database location with a fixed marker, so on a later Load the .mdb
        ' branch above no longer applies.
        SubKey4.SetValue("Database Location:", "LICENSE ACTIVATED")
        'SubKey 5
        SubKey5 = VFCKey.CreateSubKey("VFC")
        ' Writes back the value VersionCheck read when the form loaded.
        SubKey5.SetValue("VFC Location:", R_VFC_Location)

        'Hide License 5 From Casual Viewing
        License5.Visible = False

        ' End stops the whole process right after this message without closing forms normally.
        ' That is why the message asks for a restart.
        MsgBox("Your License has been Accepted" & vbCr & vbCr & "Please restart The Virtual Filing Cabinet for license changes to take affect.", MsgBoxStyle.Information, "Thank You")
        'Exit Application
        End
    End Sub
    ''' <summary>
    ''' Unlike the other four checkers, this one decides the license type. It tries three
    ''' multipliers in Select Case order, and the first result equal to Lic sets LicenseType. A
    ''' mismatch returns False with LicenseType left Nothing, so the later checkers cannot succeed
    ''' either.
    ''' </summary>
    Private Function The_Basilator1(ByVal Lic As String, ByVal Text As String) As Boolean
        'Must have entered Correct License with Licensed Type Included
        The_Basilator1 = False

        'Set Licensed Type
        LicenseType = Nothing

        Dim TA As String
        ' Text is cut into single characters. When Text has fewer than five, Mid returns empty
        ' strings for the missing positions.
        TA = Strings.Left(Text, 1)
        Dim TB As String
        TB = Mid(Text, 2, 1)
        Dim TC As String
        TC = Mid(Text, 3, 1)
        Dim TD As String
        TD = Mid(Text, 4, 1)
        Dim TE As String
        TE = Mid(Text, 5, 1)

        'Convert to Numbers

        Dim NA = The_Relocator1(TA)
        ' Each position has its own table (The_Relocator1 for the first character through
        ' The_Relocator5 for the fifth), so the same letter can give different digits in different
        ' positions.
        Dim NB = The_Relocator2(TB)
        Dim NC = The_Relocator3(TC)
        Dim ND = The_Relocator4(TD)
        Dim NE = The_Relocator5(TE)

        ' & joins the five one-digit strings rather than adding them. For example, digits 7, 3, 5,
        ' 4 and 8 give "73548". Because every table yields 1 to 8, MC is always five digits with
        ' no zero.
        Dim MC = NA & NB & NC & ND & NE

        'Check Conversion
        Select Case Lic
            ' MC is a string, so MC * 77 depends on late-bound conversion to a number. / is
            ' floating-point division, and Strings.Right converts the Double back to text and
            ' keeps its last five characters. For example, a quotient printed as 123.456789 gives
            ' "56789", so the decimal digits usually decide the match.
            Case Strings.Right((MC * 77) / 13, 5)
                LicenseType = "The Professional Virtual Filing Cabinet"
            Case Strings.Right((MC * 742) / 13, 5)
                LicenseType = "The Small Business Virtual Filing Cabinet"
            Case Strings.Right((MC * 721) / 13, 5)
                LicenseType = "The Personal Virtual Filing Cabinet"
            Case Else
                Return False
        End Select

        ' Reached only through a matching Case, because Case Else returns early.
        The_Basilator1 = True
    End Function
    ''' <summary>
    ''' Derives MC the same way as The_Basilator1 but divides by 19. It does not choose a type; it
    ''' tests only the multiplier tied to the current LicenseType. An unrecognised or Nothing
    ''' LicenseType falls to the empty Case Else, so the initial False is returned.
    ''' </summary>
    Private Function The_Basilator2(ByVal Lic As String, ByVal Text As String) As Boolean
        'Must have entered Correct License with Licensed Type Included...
        The_Basilator2 = False
        Dim TA As String
        TA = Strings.Left(Text, 1)
        Dim TB As String
        TB = Mid(Text, 2, 1)
        Dim TC As String
        TC = Mid(Text, 3, 1)
        Dim TD As String
        TD = Mid(Text, 4, 1)
        Dim TE As String
        TE = Mid(Text, 5, 1)

        'Convert to Numbers

        Dim NA = The_Relocator1(TA)
        Dim NB = The_Relocator2(TB)
        Dim NC = The_Relocator3(TC)
        Dim ND = The_Relocator4(TD)
        Dim NE = The_Relocator5(TE)

        Dim MC = NA & NB & NC & ND & NE

        ' The case order here differs from The_Basilator1, but each branch tests a single
        ' multiplier, so the order has no effect on the result.
        Select Case LicenseType
            Case "The Small Business Virtual Filing Cabinet"
                ' The comparison is exact text equality with the five characters typed, so letter
                ' case and any decimal point both count.
                If Strings.Right((MC * 742) / 19, 5) = Lic Then
                    The_Basilator2 = True
                Else
                    The_Basilator2 = False
                End If
            Case "The Personal Virtual Filing Cabinet"
                If Strings.Right((MC * 721) / 19, 5) = Lic Then
                    The_Basilator2 = True
                Else
                    The_Basilator2 = False
                End If
            Case "The Professional Virtual Filing Cabinet"
                If Strings.Right((MC * 77) / 19, 5) = Lic Then
                    The_Basilator2 = True
                Else
                    The_Basilator2 = False
                End If
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Identical to The_Basilator2 except for divisor 23. The same three branches and the same
    ''' False default apply.
    ''' </summary>
    Private Function The_Basilator3(ByVal Lic As String, ByVal Text As String) As Boolean
        'Must have entered Correct License with Licensed Type Included...
        The_Basilator3 = False
        Dim TA As String
        TA = Strings.Left(Text, 1)
        Dim TB As String
        TB = Mid(Text, 2, 1)
        Dim TC As String
        TC = Mid(Text, 3, 1)
        Dim TD As String
        TD = Mid(Text, 4, 1)
        Dim TE As String
        TE = Mid(Text, 5, 1)

        'Convert to Numbers

        Dim NA = The_Relocator1(TA)
        Dim NB = The_Relocator2(TB)
        Dim NC = The_Relocator3(TC)
        Dim ND = The_Relocator4(TD)
        Dim NE = The_Relocator5(TE)

        Dim MC = NA & NB & NC & ND & NE

        Select Case LicenseType
            Case "The Small Business Virtual Filing Cabinet"
                ' Same pattern as the other checkers: multiplier chosen by LicenseType, divisor
                ' 23, and the last five characters of the quotient's text.
                If Strings.Right((MC * 742) / 23, 5) = Lic Then
                    The_Basilator3 = True
                Else
                    The_Basilator3 = False
                End If
            Case "The Personal Virtual Filing Cabinet"
                If Strings.Right((MC * 721) / 23, 5) = Lic Then
                    The_Basilator3 = True
                Else
                    The_Basilator3 = False
                End If
            Case "The Professional Virtual Filing Cabinet"
                If Strings.Right((MC * 77) / 23, 5) = Lic Then
                    The_Basilator3 = True
                Else
                    The_Basilator3 = False
                End If
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Identical to The_Basilator2 except for divisor 27, and it likewise needs LicenseType already
    ''' set by The_Basilator1.
    ''' </summary>
    Private Function The_Basilator4(ByVal Lic As String, ByVal Text As String) As Boolean
        'Must have entered Correct License with Licensed Type Included...
        The_Basilator4 = False
        Dim TA As String
        TA = Strings.Left(Text, 1)
        Dim TB As String
        TB = Mid(Text, 2, 1)
        Dim TC As String
        TC = Mid(Text, 3, 1)
        Dim TD As String
        TD = Mid(Text, 4, 1)
        Dim TE As String
        TE = Mid(Text, 5, 1)

        'Convert to Numbers

        Dim NA = The_Relocator1(TA)
        Dim NB = The_Relocator2(TB)
        Dim NC = The_Relocator3(TC)
        Dim ND = The_Relocator4(TD)
        Dim NE = The_Relocator5(TE)

        Dim MC = NA & NB & NC & ND & NE

        Select Case LicenseType
            Case "The Small Business Virtual Filing Cabinet"
                ' Divisor 27 here; the multipliers per type match those used by every other
                ' checker.
                If Strings.Right((MC * 742) / 27, 5) = Lic Then
                    The_Basilator4 = True
                Else
                    The_Basilator4 = False
                End If
            Case "The Personal Virtual Filing Cabinet"
                If Strings.Right((MC * 721) / 27, 5) = Lic Then
                    The_Basilator4 = True
                Else
                    The_Basilator4 = False
                End If
            Case "The Professional Virtual Filing Cabinet"
                If Strings.Right((MC * 77) / 27, 5) = Lic Then
                    The_Basilator4 = True
                Else
                    The_Basilator4 = False
                End If
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' The last checker, with divisor 29. Its success lets Process_License go on to the registry
    ''' writes.
    ''' </summary>
    Private Function The_Basilator5(ByVal Lic As String, ByVal Text As String) As Boolean
        'Must have entered Correct License with Licensed Type Included...
        The_Basilator5 = False
        Dim TA As String
        TA = Strings.Left(Text, 1)
        Dim TB As String
        TB = Mid(Text, 2, 1)
        Dim TC As String
        TC = Mid(Text, 3, 1)
        Dim TD As String
        TD = Mid(Text, 4, 1)
        Dim TE As String
        TE = Mid(Text, 5, 1)

        'Convert to Numbers

        Dim NA = The_Relocator1(TA)
        Dim NB = The_Relocator2(TB)
        Dim NC = The_Relocator3(TC)
        Dim ND = The_Relocator4(TD)
        Dim NE = The_Relocator5(TE)

        Dim MC = NA & NB & NC & ND & NE

        Select Case LicenseType
            Case "The Small Business Virtual Filing Cabinet"
                ' Divisor 29; a mismatch takes the Else branch and reports this box as invalid.
                If Strings.Right((MC * 742) / 29, 5) = Lic Then
                    The_Basilator5 = True
                Else
                    The_Basilator5 = False
                End If
            Case "The Personal Virtual Filing Cabinet"
                If Strings.Right((MC * 721) / 29, 5) = Lic Then
                    The_Basilator5 = True
                Else
                    The_Basilator5 = False
                End If
            Case "The Professional Virtual Filing Cabinet"
                If Strings.Right((MC * 77) / 29, 5) = Lic Then
                    The_Basilator5 = True
                Else
                    The_Basilator5 = False
                End If
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Maps one character to a digit string. LCase makes the lookup case-insensitive, and the 26
    ''' letters and the space have fixed entries. Anything else (digits, punctuation, or the empty
    ''' string Mid returns past the end of the text) takes the Case Else value. Each result is a
    ''' single digit from 1 to 8.
    ''' </summary>
    Private Function The_Relocator1(ByVal XX As String) As String
        Dim TT As String
        ' TT is a String, so the numbers assigned are stored as text. Every branch, Case Else
        ' included, overwrites this 9, so it is never returned.
        TT = 9 'Error Identifier
        Select Case LCase(XX)
            Case " "
                TT = 3
            Case "a"
                TT = 7
            Case "b"
                TT = 8
            Case "c"
                TT = 4
            Case "d"
                TT = 6
            Case "e"
                TT = 5
            Case "f"
                TT = 3
            Case "g"
                TT = 2
            Case "h"
                TT = 1
            Case "i"
                TT = 7
            Case "j"
                TT = 1
            Case "k"
                TT = 8
            Case "l"
                TT = 4
            Case "m"
                TT = 5
            Case "n"
                TT = 3
            Case "o"
                TT = 2
            Case "p"
                TT = 7
            Case "q"
                TT = 2
            Case "r"
                TT = 5
            Case "s"
                TT = 6
            Case "t"
                TT = 6
            Case "u"
                TT = 3
            Case "v"
                TT = 8
            Case "w"
                TT = 7
            Case "x"
                TT = 7
            Case "y"
                TT = 7
            Case "z"
                TT = 7
            ' Same digit as the space entry, so in this position a space and any unlisted
            ' character cannot be told apart.
            Case Else
                TT = 3
        End Select
        Return TT
    End Function
    ''' <summary>
    ''' Same shape as The_Relocator1 but with its own table. It is used only for the second
    ''' character of each slice.
    ''' </summary>
    Private Function The_Relocator2(ByVal XX As String) As String
        Dim TT As String
        TT = 9 'Error Identifier
        Select Case LCase(XX)
            Case " "
                TT = 7
            Case "a"
                TT = 3
            Case "b"
                TT = 5
            Case "c"
                TT = 8
            Case "d"
                TT = 2
            Case "e"
                TT = 1
            Case "f"
                TT = 7
            Case "g"
                TT = 5
            Case "h"
                TT = 8
            Case "i"
                TT = 2
            Case "j"
                TT = 4
            Case "k"
                TT = 6
            Case "l"
                TT = 2
            Case "m"
                TT = 3
            Case "n"
                TT = 1
            Case "o"
                TT = 5
            Case "p"
                TT = 8
            Case "q"
                TT = 1
            Case "r"
                TT = 3
            Case "s"
                TT = 7
            Case "t"
                TT = 2
            Case "u"
                TT = 5
            Case "v"
                TT = 4
            Case "w"
                TT = 6
            Case "x"
                TT = 6
            Case "y"
                TT = 6
            Case "z"
                TT = 2
            Case Else
                ' Matches the space entry's digit, as in every table here.
                TT = 7
        End Select
        Return TT
    End Function
    ''' <summary>
    ''' Same shape as The_Relocator1 but with its own table. It is used only for the third character
    ''' of each slice.
    ''' </summary>
    Private Function The_Relocator3(ByVal XX As String) As String
        Dim TT As String
        TT = 9 'Error Identifier
        Select Case LCase(XX)
            Case " "
                TT = 5
            Case "a"
                TT = 5
            Case "b"
                TT = 3
            Case "c"
                TT = 1
            Case "d"
                TT = 7
            Case "e"
                TT = 2
            Case "f"
                TT = 4
            Case "g"
                TT = 6
            Case "h"
                TT = 8
            Case "i"
                TT = 1
            Case "j"
                TT = 3
            Case "k"
                TT = 5
            Case "l"
                TT = 7
            Case "m"
                TT = 8
            Case "n"
                TT = 6
            Case "o"
                TT = 4
            Case "p"
                TT = 2
            Case "q"
                TT = 7
            Case "r"
                TT = 1
            Case "s"
                TT = 3
            Case "t"
                TT = 5
            Case "u"
                TT = 7
            Case "v"
                TT = 6
            Case "w"
                TT = 4
            Case "x"
                TT = 5
            Case "y"
                TT = 2
            Case "z"
                TT = 1
            Case Else
                TT = 5
        End Select
        Return TT
    End Function
    ''' <summary>
    ''' Same shape as The_Relocator1 but with its own table. It is used only for the fourth
    ''' character of each slice.
    ''' </summary>
    Private Function The_Relocator4(ByVal XX As String) As String
        Dim TT As String
        TT = 9 'Error Identifier
        Select Case LCase(XX)
            Case " "
                TT = 1
            Case "a"
                TT = 7
            Case "b"
                TT = 7
            Case "c"
                TT = 7
            Case "d"
                TT = 3
            Case "e"
                TT = 3
            Case "f"
                TT = 2
            Case "g"
                TT = 3
            Case "h"
                TT = 4
            Case "i"
                TT = 1
            Case "j"
                TT = 5
            Case "k"
                TT = 6
            Case "l"
                TT = 7
            Case "m"
                TT = 8
            Case "n"
                TT = 5
            Case "o"
                TT = 1
            Case "p"
                TT = 2
            Case "q"
                TT = 7
            Case "r"
                TT = 3
            Case "s"
                TT = 5
            Case "t"
                TT = 8
            Case "u"
                TT = 1
            Case "v"
                TT = 7
            Case "w"
                TT = 2
            Case "x"
                TT = 4
            Case "y"
                TT = 6
            Case "z"
                TT = 8
            Case Else
                TT = 1
        End Select
        Return TT
    End Function
    ''' <summary>
    ''' Same shape as The_Relocator1 but with its own table. It is used only for the fifth character
    ''' of each slice.
    ''' </summary>
    Private Function The_Relocator5(ByVal XX As String) As String
        Dim TT As String
        TT = 9 'Error Identifier
        Select Case LCase(XX)
            Case " "
                TT = 6
            Case "a"
                TT = 4
            Case "b"
                TT = 3
            Case "c"
                TT = 2
            Case "d"
                TT = 1
            Case "e"
                TT = 7
            Case "f"
                TT = 8
            Case "g"
                TT = 7
            Case "h"
                TT = 6
            Case "i"
                TT = 5
            Case "j"
                TT = 4
            Case "k"
                TT = 3
            Case "l"
                TT = 2
            Case "m"
                TT = 1
            Case "n"
                TT = 7
            Case "o"
                TT = 8
            Case "p"
                TT = 7
            Case "q"
                TT = 6
            Case "r"
                TT = 5
            Case "s"
                TT = 4
            Case "t"
                TT = 3
            Case "u"
                TT = 2
            Case "v"
                TT = 1
            Case "w"
                TT = 7
            Case "x"
                TT = 8
            Case "y"
                TT = 7
            Case "z"
                TT = 6
            Case Else
                TT = 6
        End Select
        Return TT
    End Function

    ''' <summary>
    ''' Auto-advance: once a box holds five characters, focus moves to the next box, which lets the
    ''' key be typed straight through.
    ''' </summary>
    Private Sub License1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles License1.TextChanged
        If License1.TextLength = 5 Then
            License2.Focus()
        End If
    End Sub

    Private Sub License2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles License2.TextChanged
        If License2.TextLength = 5 Then
            License3.Focus()
        End If
    End Sub

    Private Sub License3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles License3.TextChanged
        If License3.TextLength = 5 Then
            License4.Focus()
        End If
    End Sub

    Private Sub License4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles License4.TextChanged
        If License4.TextLength = 5 Then
            ' Shows License5 again if it has been hidden, so the fifth group can be typed before
            ' focus moves there.
            If License5.Visible = False Then
                License5.Visible = True
            End If
            License5.Focus()
        End If
    End Sub

    Private Sub License5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles License5.TextChanged
        If License5.TextLength = 5 Then
            ' A full fifth box moves focus to the accept button, ready for Process_License.
            Button1.Focus()
        End If
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Process.Start with a web address hands it to the system's default handler, outside this
        ' application, whereas the other two link handlers open it in a WebPage form.
        System.Diagnostics.Process.Start("http://www.vendor.example/Purchase the Virtual Filing Cabinet/Purchase The Virtual Filing Cabinet.htm")
    End Sub

    ''' <summary>
    ''' VersionCheck runs first so that the R_ fields are filled before Process_License reads them.
    ''' </summary>
    Private Sub SD_License_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------------------------------
        'Check for a License| If it is A license then Check for the State of the Virtual Filing Cabinet Version
        '-------------------------------------------------------------------------------------------------------
        VersionCheck()


        '-------------------------------------------------------------------------
        'Display the License of the Software so have no issue of being tampered
        '-------------------------------------------------------------------------
        Dim VFCKey As RegistryKey = _
        Registry.LocalMachine.OpenSubKey("SOFTWARE", True)

        Dim SubKey As RegistryKey
        ' OpenSubKey returns Nothing when the subkey is absent. The first GetValue in the Try then
        ' throws, and the empty Catch leaves the boxes untouched, so the evaluation block below
        ' takes over.
        SubKey = VFCKey.OpenSubKey("VFC")
        'Licensed to:
        Try
            Dim LN = SubKey.GetValue("License Number:")
            Dim LT = SubKey.GetValue("Licensed Type:")
            Label4.Text = LT
            'Display Licensed to:
            License_Text.Text = SubKey.GetValue("Licensed To:")
            ' Splits the stored 25-character number back into the boxes at the offsets
            ' Process_License joined them. A shorter stored value leaves the later boxes empty.
            License1.Text = Strings.Left(LN, 5)
            License2.Text = Mid(LN, 6, 5)
            License3.Text = Mid(LN, 11, 5)
            License4.Text = Mid(LN, 16, 5)
            License5.Text = Mid(LN, 21, 5)
        Catch ex As Exception

        End Try


        'Load Trial Version
        If License_Text.Text = "" Then
            ' An empty name after the registry read means no license was stored or it could not be
            ' read, so fixed placeholder values are shown instead.
            License_Text.Text = "Evaluation Version"
            License1.Text = "54a3d"
            License2.Text = "C8w3X"
            License3.Text = "7hA41"
            License4.Text = "jKL77"
            License5.Text = "42DBl"
        End If


    End Sub
    ''' <summary>
    ''' Reads the stored values into the R_ fields and returns a short tier word for the stored
    ''' type. It declares no return type, so it returns Object. Any exception inside the Try,
    ''' including the Nothing subkey when nothing was ever saved, resets the fields and returns
    ''' Trial.
    ''' </summary>
    Private Function VersionCheck()
        Dim VFCKey As RegistryKey = _
        Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim SubKey As RegistryKey
        SubKey = VFCKey.OpenSubKey("VFC")

        Try


            'Assign Value
            R_Database_Location = SubKey.GetValue("Database Location:")
            R_License_Number = SubKey.GetValue("License Number")
            R_Licensed_To = SubKey.GetValue("Licensed To:")
            R_Licensed_Type = SubKey.GetValue("Licensed Type:")
            R_VFC_Location = SubKey.GetValue("VFC Location:")

            'Set License Activator

            Select Case R_Licensed_Type
                ' Only exact matches of these three stored type strings map to a tier; any other
                ' value, including Nothing, gets Trial.
                Case "The Personal Virtual Filing Cabinet"
                    Return "Personal"
                Case "The Professional Virtual Filing Cabinet"
                    Return "Professional"
                Case "The Corporate Virtual Filing Cabinet"
                    Return "Corporate"
                Case Else
                    Return "Trial"
            End Select

        Catch ex As Exception
            ' These defaults give Process_License an empty database location, so its .mdb branch
            ' is not taken after a failed read.
            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            Return "Trial"
        End Try

    End Function

    ''' <summary>
    ''' Opens the purchase page inside a new WebPage form, shown without blocking this form.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Load form with Web Browser
        Dim WP As New WebPage
        WP.WebBrowser1.Navigate("http://www.vendor.example/Purchase the Virtual Filing Cabinet/Purchase The Virtual Filing Cabinet.htm")
        WP.Show()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'Load form with Web Browser
        Dim WP As New WebPage
        ' Same pattern as PictureBox1_Click but with the site's home address. Each click creates
        ' and shows another WebPage instance.
        WP.WebBrowser1.Navigate("http://www.vendor.example")
        WP.Show()
    End Sub
End Class
