' Checks a license code against a text value. The first five characters of the text are turned
' into a five-digit string, one digit per position, by the relocator functions. That string is
' multiplied by a tier factor (77, 742 or 721) and divided by a per-check divisor, and the last
' five characters of the result are kept. The_Basilator1 must run first: it finds which tier
' factor matches using divisor 13 and records the tier name in LicenseType. The_Basilator2 to
' The_Basilator5 read that recorded tier and repeat the derivation with divisors 19, 23, 27 and
' 29, so each of them returns False while LicenseType is Nothing.
Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when Lic equals one tier's derived code. The Case order tests factor 77 before
    ''' 742 and 721, so if two tiers derive the same five characters, the earlier tier is the one
    ''' recorded.
    ''' </summary>
    Private Function The_Basilator1(ByVal Lic As String, ByVal Text As String) As Boolean
        Dim Dog, Cat, Rabbit, Mouse, Emu, Pig, Sheep As Object
        Dim Horse, Chicken As Object
        Dim Duck As Object
        Dim Parrot As Object

        Dim Return_Value As Boolean = False
        ' Cleared first so that a failed match leaves no tier from an earlier call for the later
        ' checks to read.
        LicenseType = Nothing
        ' Left and Mid return an empty string instead of failing when Text is shorter than five
        ' characters, so the relocators receive empty input for the missing positions.
        Dog = Microsoft.VisualBasic.Left(Text, 1)
        Cat = Mid(Text, 2, 1)
        Rabbit = Mid(Text, 3, 1)
        Mouse = Mid(Text, 4, 1)
        Emu = Mid(Text, 5, 1)
        ' Each position has its own table, so one letter can give different digits: 'a' gives 7 in
        ' the first position but 3 in the second.
        Pig = The_Relocator1(Dog)
        Sheep = The_Relocator2(Cat)
        Horse = The_Relocator3(Rabbit)
        Chicken = The_Relocator4(Mouse)
        Duck = The_Relocator5(Emu)
        Parrot = Pig & Sheep & Horse & Chicken & Duck 'Full license string



        Select Case Lic
            ' Parrot is a digit string held in an Object, so * converts it to a number at run time
            ' and / yields a Double. Right then takes the last five characters of that Double's
            ' text, which for a quotient that is not whole come from its trailing decimal digits.
            Case Microsoft.VisualBasic.Right(Parrot * 77 / 13, 5) : LicenseType = "The Professional Virtual Filing Cabinet"
            Case Microsoft.VisualBasic.Right(Parrot * 742 / 13, 5) : LicenseType = "The Small Business Virtual Filing Cabinet"
            Case Microsoft.VisualBasic.Right(Parrot * 721 / 13, 5) : LicenseType = "The Personal Virtual Filing Cabinet"
            ' No tier matched, so LicenseType stays Nothing and the GoTo skips setting the result
            ' to True.
            Case Else : Return_Value = False : GoTo Nexter
        End Select

        Return_Value = True
Nexter:
        Return Return_Value

    End Function
    ''' <summary>
    ''' Second-stage check using divisor 19 with the factor of the tier that The_Basilator1
    ''' recorded. It gives a meaningful result only after The_Basilator1 has succeeded.
    ''' </summary>
    Private Function The_Basilator2(ByVal Lic As String, ByVal Text As String) As Boolean
        Dim Dog, Cat, Rabbit, Mouse, Emu, Pig, Sheep As Object
        Dim Horse, Chicken As Object
        Dim Duck As Object
        Dim Parrot As Object

        Dim Return_Value As Boolean = False

        Dog = Microsoft.VisualBasic.Left(Text, 1)
        Cat = Mid(Text, 2, 1)
        Rabbit = Mid(Text, 3, 1)
        Mouse = Mid(Text, 4, 1)
        Emu = Mid(Text, 5, 1)
        Pig = The_Relocator1(Dog)
        Sheep = The_Relocator2(Cat)
        Horse = The_Relocator3(Rabbit)
        Chicken = The_Relocator4(Mouse)
        Duck = The_Relocator5(Emu)
        Parrot = Pig & Sheep & Horse & Chicken & Duck 'Full license string


        ' Only the recorded tier is tested, so a code that would match another tier's factor still
        ' fails here. Case Else leaves the result False.
        Select Case LicenseType
            Case "The Small Business Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 742 / 19, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case "The Personal Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 721 / 19, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case "The Professional Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 77 / 19, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case Else

        End Select
        Return Return_Value


    End Function
    ''' <summary>
    ''' Same derivation as The_Basilator2, but with divisor 23.
    ''' </summary>
    Private Function The_Basilator3(ByVal Lic As String, ByVal Text As String) As Boolean
        Dim Dog, Cat, Rabbit, Mouse, Emu, Pig, Sheep As Object
        Dim Horse, Chicken As Object
        Dim Duck As Object
        Dim Parrot As Object

        Dim Return_Value As Boolean = False

        Dog = Microsoft.VisualBasic.Left(Text, 1)
        Cat = Mid(Text, 2, 1)
        Rabbit = Mid(Text, 3, 1)
        Mouse = Mid(Text, 4, 1)
        Emu = Mid(Text, 5, 1)
        Pig = The_Relocator1(Dog)
        Sheep = The_Relocator2(Cat)
        Horse = The_Relocator3(Rabbit)
        Chicken = The_Relocator4(Mouse)
        Duck = The_Relocator5(Emu)
        Parrot = Pig & Sheep & Horse & Chicken & Duck 'Full license string

        Select Case LicenseType
            Case "The Small Business Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 742 / 23, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case "The Personal Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 721 / 23, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case "The Professional Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 77 / 23, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case Else

        End Select
        Return Return_Value


    End Function
    ''' <summary>
    ''' Same derivation as The_Basilator2, but with divisor 27.
    ''' </summary>
    Private Function The_Basilator4(ByVal Lic As String, ByVal Text As String) As Boolean
        Dim Dog, Cat, Rabbit, Mouse, Emu, Pig, Sheep As Object
        Dim Horse, Chicken As Object
        Dim Duck As Object
        Dim Parrot As Object

        Dim Return_Value As Boolean = False

        Dog = Microsoft.VisualBasic.Left(Text, 1)
        Cat = Mid(Text, 2, 1)
        Rabbit = Mid(Text, 3, 1)
        Mouse = Mid(Text, 4, 1)
        Emu = Mid(Text, 5, 1)
        Pig = The_Relocator1(Dog)
        Sheep = The_Relocator2(Cat)
        Horse = The_Relocator3(Rabbit)
        Chicken = The_Relocator4(Mouse)
        Duck = The_Relocator5(Emu)
        Parrot = Pig & Sheep & Horse & Chicken & Duck 'Full license string

        Select Case LicenseType
            Case "The Small Business Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 742 / 27, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case "The Personal Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 721 / 27, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case "The Professional Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 77 / 27, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case Else

        End Select
        Return Return_Value


    End Function

    ''' <summary>
    ''' Same derivation as The_Basilator2, but with divisor 29. Lic must equal the five derived
    ''' characters exactly.
    ''' </summary>
    Private Function The_Basilator5(ByVal Lic As String, ByVal Text As String) As Boolean
        Dim Dog, Cat, Rabbit, Mouse, Emu, Pig, Sheep As Object
        Dim Horse, Chicken As Object
        Dim Duck As Object
        Dim Parrot As Object

        Dim Return_Value As Boolean = False

        Dog = Microsoft.VisualBasic.Left(Text, 1)
        Cat = Mid(Text, 2, 1)
        Rabbit = Mid(Text, 3, 1)
        Mouse = Mid(Text, 4, 1)
        Emu = Mid(Text, 5, 1)
        Pig = The_Relocator1(Dog)
        Sheep = The_Relocator2(Cat)
        Horse = The_Relocator3(Rabbit)
        Chicken = The_Relocator4(Mouse)
        Duck = The_Relocator5(Emu)
        Parrot = Pig & Sheep & Horse & Chicken & Duck

        Select Case LicenseType
            Case "The Small Business Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 742 / 29, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case "The Personal Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 721 / 29, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case "The Professional Virtual Filing Cabinet" : If Microsoft.VisualBasic.Right(Parrot * 77 / 29, 5) = Lic Then Return_Value = True Else Return_Value = False
            Case Else

        End Select
        Return Return_Value


    End Function
    ''' <summary>
    ''' Maps one character to a single digit for the first position. Matching ignores case because
    ''' of LCase, and the Integer literals are converted implicitly to the String result.
    ''' </summary>
    Private Function The_Relocator1(ByVal XX As String) As String
        ' The initial 9 is never returned, since every Case, including Case Else, assigns a value.
        Dim Dog As String = 9
        Select Case LCase(XX)
            Case " " : Dog = 3
            Case "a" : Dog = 7
            Case "b" : Dog = 8
            Case "c" : Dog = 4
            Case "d" : Dog = 6
            Case "e" : Dog = 5
            Case "f" : Dog = 3
            Case "g" : Dog = 2
            Case "h" : Dog = 1
            Case "i" : Dog = 7
            Case "j" : Dog = 1
            Case "k" : Dog = 8
            Case "l" : Dog = 4
            Case "m" : Dog = 5
            Case "n" : Dog = 3
            Case "o" : Dog = 2
            Case "p" : Dog = 7
            Case "q" : Dog = 2
            Case "r" : Dog = 5
            Case "s" : Dog = 6
            Case "t" : Dog = 6
            Case "u" : Dog = 3
            Case "v" : Dog = 8
            Case "w" : Dog = 7
            Case "x" : Dog = 7
            Case "y" : Dog = 7
            Case "z" : Dog = 7
            ' Digits, punctuation, letters outside a to z, and the empty string all land here and
            ' give 3, the same as a space.
            Case Else : Dog = 3
        End Select
        Return Dog
    End Function
    ''' <summary>
    ''' Second-position table, also case-insensitive. Several characters share a digit, for example
    ''' 'w', 'x' and 'y' all give 6.
    ''' </summary>
    Private Function The_Relocator2(ByVal XX As String) As String
        Dim Dog As String = 9
        Select Case LCase(XX)
            Case " " : Dog = 7
            Case "a" : Dog = 3
            Case "b" : Dog = 5
            Case "c" : Dog = 8
            Case "d" : Dog = 2
            Case "e" : Dog = 1
            Case "f" : Dog = 7
            Case "g" : Dog = 5
            Case "h" : Dog = 8
            Case "i" : Dog = 2
            Case "j" : Dog = 4
            Case "k" : Dog = 6
            Case "l" : Dog = 2
            Case "m" : Dog = 3
            Case "n" : Dog = 1
            Case "o" : Dog = 5
            Case "p" : Dog = 8
            Case "q" : Dog = 1
            Case "r" : Dog = 3
            Case "s" : Dog = 7
            Case "t" : Dog = 2
            Case "u" : Dog = 5
            Case "v" : Dog = 4
            Case "w" : Dog = 6
            Case "x" : Dog = 6
            Case "y" : Dog = 6
            Case "z" : Dog = 2
            ' Unlisted characters and the empty string give 7, the same as a space.
            Case Else : Dog = 7
        End Select
        Return Dog
    End Function

End Class
