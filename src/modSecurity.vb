Imports System.Net

Imports Microsoft.Win32

''' <summary>
''' This module handles all security related subroutines. It generates/validates Registration Numbers and maintains blacklists.
''' </summary>
''' <remarks></remarks>
Friend Module modSecurity
#Region "Variables & Constants"
    ''' <summary>
    ''' Generates and checks registration serial numbers in several key formats, saves the
    ''' registered user's details to the registry and to files under a license folder, and checks
    ''' keys against downloaded license and blacklist files. The module-level fields are the shared
    ''' state: loaders fill UserName, SerialNumber and the contact fields, while generators and
    ''' validators read the format settings (IniChars, MidChars, EndChars, the username limits, the
    ''' multiplicator) and the expiry parts. A typical run is a loader (from the registry or the
    ''' license file), then the validator for the configured engine, then the blacklist,
    ''' online-license and clock checks, any of which can delete the stored data and end or restart
    ''' the application. Each generator and its validator must agree on segment order and lengths,
    ''' so a change to one needs the same change in the other.
    ''' </summary>
    Public Licenses As New List(Of LicenseClass)
    ''' <summary>
    ''' One WebClient is shared by doesOnlineLicenseCheckOut and isKeyBlacklisted for their
    ''' downloads.
    ''' </summary>
    Private DownloadClient As New WebClient
    ''' <summary>
    ''' Holds the downloaded license list, split on Environment.NewLine, before it is handed to
    ''' LicenseClass.LoadLicenseToClass.
    ''' </summary>
    Private strOnlineLicenseFile() As String

    ''' <summary>
    ''' Filled by ReadFile in LoadUsernamePass; index 0 must be the name line and index 1 the serial
    ''' line, in the layout WriteUserInfoToRegistryAndToHDD writes.
    ''' </summary>
    Private strLocalLicenseFile() As String
    ''' <summary>
    ''' Shared generator for the six random digits in Engine3Generator. Reusing one instance avoids
    ''' making several time-seeded Random objects within a single call.
    ''' </summary>
    Private Rnd As New Random
    Public Const ProgramGUID As String = "{}"

    'These defaults must be overwritten with original settings
    Public EditionNum As Integer
    ''' <summary>
    ''' Default error code before any validator has run.
    ''' </summary>
    Public RegistrationErrorCode As String = String.Empty

    ''' <summary>
    ''' Set by LoadUserInfoFromRegistry or LoadUsernamePass. The blacklist and online-license checks
    ''' compare this value exactly, so it must already be loaded when they run.
    ''' </summary>
    Public SerialNumber As String
    Public UserEmail, UserCountry, UserCity, UserStreetAddress As String
    Public UserZipCode, UserLandlineNumber, UserMobileNumber As String

    ''' <summary>
    ''' Loaded from the registry value named by strIsEmailSentValueName and updated by
    ''' SendRegistrationEmail after each send attempt.
    ''' </summary>
    Public isEmailSent As Boolean
    ''' <summary>
    ''' Decoded from the registry by LoadUserInfoFromRegistry. CheckDateOfRegisterForCompTimeTamper
    ''' compares it with Today.
    ''' </summary>
    Public LastAccessedDate As Date
    ''' <summary>
    ''' Indexed by EditionNum in SendRegistrationEmail. An index outside the array is caught there
    ''' and leaves the edition name empty.
    ''' </summary>
    Public EditionsNames() As String = {}

    'Default values
    Public IniChars As String = ""
    ''' <summary>
    ''' Literal text placed in the middle of generated keys. An empty value removes that part: it is
    ''' skipped by the checks in Engine0Validator and Engine1Validator, and Engine3Generator adds no
    ''' segment for it.
    ''' </summary>
    Public MidChars As String = ""
    ''' <summary>
    ''' Literal suffix of Engine_0_1_2 keys of type 2, and the last dash segment of Engine3 keys
    ''' when it is not empty.
    ''' </summary>
    Public EndChars As String = ""

    ''' <summary>
    ''' Engine_0_1_2 reads ExpirDay and ExpirMonth for type 2 keys. Engine2Validator writes
    ''' ExpirDay, ExpirMonth and ExpirYear after a key passes.
    ''' </summary>
    Public ExpirDay, ExpirMonth, ExpirYear As Integer
    ''' <summary>
    ''' The year is split in two parts: ExpirYear1 is written as two digits and ExpirYear2 as one
    ''' scrambled character. Engine2Validator rebuilds ExpirYear by joining the two parts.
    ''' </summary>
    Public ExpirYear1, ExpirYear2 As Integer
    ''' <summary>
    ''' The number of characters Engine2Validator reads as the first random block, right after
    ''' IniChars.
    ''' </summary>
    Public RndLoopTimes As Integer
    ''' <summary>
    ''' The character class for each position of the Engine2 random blocks. Each entry is passed to
    ''' CheckRandomString.
    ''' </summary>
    Public ScrRandomClass() As Integer

    'Default Engines Settings
    Public HasExpirationDate As Boolean = False 'If this is set to true, you MUST use calculator class
    Public HasEditionNum As Boolean = False
    ''' <summary>
    ''' With -2 here and in MinUserNameLength, any name passes the minimum length check in Engine3,
    ''' because a length is never below -2. MaxUserNameLength = -1 is treated as having no upper
    ''' limit.
    ''' </summary>
    Public UserNameLengthToHex As Integer = -2
    Public MaxUserNameLength As Integer = -1
    Public MinUserNameLength As Integer = -2
    '   Hidden Defaults
    Public EditionNumMultiplicator As Integer = -2
    Public EngineNumber As Integer = -2

    ''' <summary>
    ''' Sentinel value. ShowExpirationDateMsg treats this exact value as meaning no expiry date was
    ''' loaded, so any change here must also be made in that comparison.
    ''' </summary>
    Public ExpirationDateOfRegistrySN As Date = New Date(627656256000000000)

    'Registry
    Public Const strUserNameValueName As String = "User Name"
    Public Const strLicenseeValueName As String = "Licensee"
    Public Const strSerialNumberValueName As String = "Serial Number"
    Public Const strEmailValueName As String = "Email"
    Public Const strCountryValueName As String = "Country"
    Public Const strCityValueName As String = "City Name"
    Public Const strStreetAddressValueName As String = "Street Address"
    Public Const strZipCodeValueName As String = "Zip Code"
    Public Const strTelephoneValueName As String = "Landline Number"
    Public Const strMobileValueName As String = "Mobile Number"
    Public Const strPreviousUsernameValueName As String = "Previous Username"
    Public Const strPreviousSerialNumberValueName As String = "Previous SerialNumber"
    Public Const strIsEmailSentValueName As String = "Notified"
    Public Const strLastAccessedDateValueName As String = "Point of Entry"

    'Generation
    Public strLicensePath As String = {Environment.GetFolderPath(Environment.SpecialFolder.Windows), Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)}.First(Function(f) f <> "") & "\" & IniChars & "\"
    ''' <summary>
    ''' Two-line file with a name line and a serial line. LoadUsernamePass strips fixed-length
    ''' prefixes from these lines.
    ''' </summary>
    Public strLicenseFile As String = strLicensePath & "License.lcs"
    Public strSecurityTimeFile As String = strLicensePath & "etad.dtp"
    Public strSentSecEmail As String = strLicensePath & "Config.xml"
    ''' <summary>
    ''' Captured once from the text box when the module initializes. SendRegistrationEmail
    ''' overwrites element 41 and writes the whole array to strSentSecEmail, so the text must have
    ''' at least 42 lines.
    ''' </summary>
    Public strReCheck_EmailSent() As String = frmOldRegister.txtReCheck.Lines

    'Blacklist function
    Public strBlacklistRegistryKeyName As String = (Registry.CurrentUser.Name & "\Software\Classes\CLSID\{}")
    Public strBlacklistRegistrySubKey As String = ("Software\Classes\CLSID\{}")

    ''' <summary>
    ''' Level passed to DecypherToText when the mail settings are decoded in SendRegistrationEmail.
    ''' </summary>
    Public Const MailSettingsCipherLevel As Integer = 20
    Public Const AllUpgradesEdition As Integer = -1
    Public Const LicenseDelimiter As Char = ";"c
#End Region

#Region "Engine Generators"
    ''' <summary>
    ''' Fills the user fields from the registry. Registry.GetValue returns Nothing when the key
    ''' itself is missing, and the following ToString then throws. The outer Catch turns that into
    ''' wasLoadingSuccessful = False. On an edition or expiry parse failure the method shows a
    ''' message, deletes the stored data and exits the application without setting the flag.
    ''' </summary>
    Sub LoadUserInfoFromRegistry(Optional ByRef wasLoadingSuccessful As Boolean = False)
        Try
            UserName = Registry.GetValue(strProgramRegistryKeyName, strUserNameValueName, "").ToString
            Licensee = Registry.GetValue(strProgramRegistryKeyName, strLicenseeValueName, "").ToString
            SerialNumber = Registry.GetValue(strProgramRegistryKeyName, strSerialNumberValueName, "").ToString
            UserEmail = Registry.GetValue(strProgramRegistryKeyName, strEmailValueName, "").ToString
            UserCountry = Registry.GetValue(strProgramRegistryKeyName, strCountryValueName, "").ToString
            UserCity = Registry.GetValue(strProgramRegistryKeyName, strCityValueName, "").ToString
            UserStreetAddress = Registry.GetValue(strProgramRegistryKeyName, strStreetAddressValueName, "").ToString
            UserZipCode = Registry.GetValue(strProgramRegistryKeyName, strZipCodeValueName, "").ToString
            UserLandlineNumber = Registry.GetValue(strProgramRegistryKeyName, strTelephoneValueName, "").ToString
            UserMobileNumber = Registry.GetValue(strProgramRegistryKeyName, strMobileValueName, "").ToString
            ' LoadOctalDate reads the day, month and year string that
            ' UpdateLastAccessedPointToRegistryAndHDD writes in octal digits.
            LastAccessedDate = LoadOctalDate(Registry.GetValue(strProgramRegistryKeyName, strLastAccessedDateValueName, "").ToString, "dd.MM.yyyy", "{0:D2}.{1:D2}.{2:D2}")

            Dim SplittedSerialNumber() As String

            If HasEditionNum = True Then
                Try
                    SplittedSerialNumber = SerialNumber.Split("-")
                    ' Decodes the edition from the first dash segment after the IniChars prefix.
                    ' For example, with IniChars "AB" and a multiplicator of 3, the segment "AB6"
                    ' gives "6", and 6 / 3 = 2. This matches how Engine3Generator writes
                    ' EditionNum * Multiplicator into that segment.
                    EditionNum = LoadEditionNumber(SplittedSerialNumber(0).Substring(IniChars.Length), EditionNumMultiplicator)
                Catch ex As Exception
                    MsgBox(strModLanguage(26) & vbCrLf & strModLanguage(27), MsgBoxStyle.Critical)
                    DeleteUserInfoFromRegistryAndHDD()
                    Application.Exit()
                    Exit Sub
                End Try
            End If

            If HasExpirationDate = True Then
                Try
                    ' In the Engine3 layout the expiry comes after the hex-username segment and
                    ' the random-digit segment, which puts it at index 2. A leading IniChars
                    ' segment pushes it to index 3.
                    Dim n As Integer = 2 'Standart location of Expiration Date Field
                    SplittedSerialNumber = SerialNumber.Split("-")

                    If IniChars <> "" Then n += 1 '2nd Engine compatibility only

                    ExpirationDateOfRegistrySN = LoadHexDate(SplittedSerialNumber(n), "dd.MM.yyyy", "{0:D2}.{1:D2}.{2:D2}")
                Catch ex As Exception
                    MsgBox(strModLanguage(26) & vbCrLf & strModLanguage(27), MsgBoxStyle.Critical)
                    DeleteUserInfoFromRegistryAndHDD()
                    Application.Exit()
                    Exit Sub
                End Try
            End If
            ' The stored text is "True" or "False", as SendRegistrationEmail writes it. CBool
            ' converts that text, and the default False applies when the value is missing.
            isEmailSent = CBool(Registry.GetValue(strProgramRegistryKeyName, strIsEmailSentValueName, False))
            wasLoadingSuccessful = True
        Catch ex As Exception
            wasLoadingSuccessful = False
        End Try
    End Sub

    ''' <summary>
    ''' Stores today's date in two encodings. The registry gets day, month and year converted to
    ''' octal and passed through Zero_A_String with widths 2, 2 and 5. For example, day 9 becomes
    ''' "11" and month 12 becomes "14". The file gets plain decimal d.M.yyyy text without padding.
    ''' </summary>
    Sub UpdateLastAccessedPointToRegistryAndHDD()
        Dim TimeString As String
        Dim Time As Date

        Time = Today
        Dim strDay As String = Zero_A_String(Convert.ToString(Time.Day, 8), 2, 2)
        Dim strMonth As String = Zero_A_String(Convert.ToString(Today.Month, 8), 2, 2)
        Dim strYear As String = Zero_A_String(Convert.ToString(Today.Year, 8), 5, 5)
        TimeString = strDay & strMonth & strYear

        Registry.SetValue(strProgramRegistryKeyName, strLastAccessedDateValueName, TimeString)
        'Write it to HDD
        WriteText(strSecurityTimeFile, (Date.Today.Day & "." & Date.Today.Month & "." & Date.Today.Year), System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
    End Sub

    ''' <summary>
    ''' Any empty field is replaced with "null" before it is stored, so later readers see "null"
    ''' rather than an empty value. Licensee is written as it is. The directory is created first
    ''' because WriteText writes into it. The last-access stamp is refreshed at the end, so a save
    ''' also resets the clock check.
    ''' </summary>
    Sub WriteUserInfoToRegistryAndToHDD()
        Try
            If UserName = "" Then UserName = "null"
            If SerialNumber = "" Then SerialNumber = "null"
            If UserEmail = "" Then UserEmail = "null"
            If UserCountry = "" Then UserCountry = "null"
            If UserCity = "" Then UserCity = "null"
            If UserStreetAddress = "" Then UserStreetAddress = "null"
            If UserZipCode = "" Then UserZipCode = "null"
            If UserLandlineNumber = "" Then UserLandlineNumber = "null"
            If UserMobileNumber = "" Then UserMobileNumber = "null"

            Registry.SetValue(strProgramRegistryKeyName, strUserNameValueName, UserName)
            Registry.SetValue(strProgramRegistryKeyName, strLicenseeValueName, Licensee)
            Registry.SetValue(strProgramRegistryKeyName, strSerialNumberValueName, SerialNumber)
            Registry.SetValue(strProgramRegistryKeyName, strEmailValueName, UserEmail)
            Registry.SetValue(strProgramRegistryKeyName, strCountryValueName, UserCountry)
            Registry.SetValue(strProgramRegistryKeyName, strCityValueName, UserCity)
            Registry.SetValue(strProgramRegistryKeyName, strStreetAddressValueName, UserStreetAddress)
            Registry.SetValue(strProgramRegistryKeyName, strZipCodeValueName, UserZipCode)
            Registry.SetValue(strProgramRegistryKeyName, strTelephoneValueName, UserLandlineNumber)
            Registry.SetValue(strProgramRegistryKeyName, strMobileValueName, UserMobileNumber)
            System.IO.Directory.CreateDirectory(strLicensePath)
            ' The prefixes are exactly 14 and 16 characters long, which are the offsets
            ' LoadUsernamePass passes to Substring. Changing either prefix breaks that reader.
            WriteText(strLicenseFile, ArrayBox(New String() {"005LisensedTo=" & UserName, "006SerialNumber=" & SerialNumber}, vbCrLf), System.Text.Encoding.UTF8, "Write", False, 1, False, 1)

            UpdateLastAccessedPointToRegistryAndHDD()
        Catch ex As Exception
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the program's registry subkey, without an error if it is missing, and then the three
    ''' files. An exception at any step skips the remaining deletions and only produces a crash
    ''' file.
    ''' </summary>
    Sub DeleteUserInfoFromRegistryAndHDD()
        Try
            Registry.CurrentUser.DeleteSubKey(strProgramRegistrySubKey, False)
            System.IO.File.Delete(strLicenseFile)
            System.IO.File.Delete(strSecurityTimeFile)
            System.IO.File.Delete(strSentSecEmail)
        Catch EX As Exception
            CreateCrashFile(EX, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Checks whether one character belongs to a random class. Class 1 accepts the numbers 1 to 10,
    ''' and classes 2 to 7 accept the same ten characters that doRandomString produces for that
    ''' class. Any other class accepts only "*", the marker doRandomString writes for an unknown
    ''' class. For class 1, a non-numeric character makes CInt throw, and the exception reaches the
    ''' caller.
    ''' </summary>
    Function CheckRandomString(StringToCheck As String, RndClass As Integer) As Boolean
        Dim isValid As Boolean

        If RndClass = 1 Then
            If CInt(StringToCheck) = 1 Or CInt(StringToCheck) = 2 Or CInt(StringToCheck) = 3 Or CInt(StringToCheck) = 4 Or CInt(StringToCheck) = 5 Or _
               CInt(StringToCheck) = 6 Or CInt(StringToCheck) = 7 Or CInt(StringToCheck) = 8 Or CInt(StringToCheck) = 9 Or CInt(StringToCheck) = 10 Then
                isValid = True
            Else
                isValid = False
            End If
        ElseIf RndClass = 2 Then
            ' These comparisons are case-sensitive under the default binary string comparison, so
            ' "q" belongs to class 2 and "Q" to class 4.
            If StringToCheck = "q" Or StringToCheck = "w" Or StringToCheck = "e" Or StringToCheck = "r" Or StringToCheck = "t" Or _
               StringToCheck = "y" Or StringToCheck = "u" Or StringToCheck = "i" Or StringToCheck = "o" Or StringToCheck = "p" Then
                isValid = True
            Else
                isValid = False
            End If
        ElseIf RndClass = 3 Then
            If StringToCheck = "a" Or StringToCheck = "s" Or StringToCheck = "d" Or StringToCheck = "f" Or StringToCheck = "g" Or _
               StringToCheck = "h" Or StringToCheck = "j" Or StringToCheck = "k" Or StringToCheck = "l" Or StringToCheck = "z" Then
                isValid = True
            Else
                isValid = False
            End If
        ElseIf RndClass = 4 Then
            If StringToCheck = "x" Or StringToCheck = "c" Or StringToCheck = "v" Or StringToCheck = "b" Or StringToCheck = "n" Or _
               StringToCheck = "m" Or StringToCheck = "Q" Or StringToCheck = "W" Or StringToCheck = "E" Or StringToCheck = "R" Then
                isValid = True
            Else
                isValid = False
            End If
        ElseIf RndClass = 5 Then
            If StringToCheck = "T" Or StringToCheck = "Y" Or StringToCheck = "U" Or StringToCheck = "I" Or StringToCheck = "O" Or _
               StringToCheck = "P" Or StringToCheck = "A" Or StringToCheck = "S" Or StringToCheck = "D" Or StringToCheck = "F" Then
                isValid = True
            Else
                isValid = False
            End If
        ElseIf RndClass = 6 Then
            If StringToCheck = "G" Or StringToCheck = "H" Or StringToCheck = "J" Or StringToCheck = "K" Or StringToCheck = "L" Or _
               StringToCheck = "Z" Or StringToCheck = "X" Or StringToCheck = "C" Or StringToCheck = "V" Or StringToCheck = "B" Then
                isValid = True
            Else
                isValid = False
            End If
        ElseIf RndClass = 7 Then
            If StringToCheck = "!" Or StringToCheck = "@" Or StringToCheck = "#" Or StringToCheck = "$" Or StringToCheck = "%" Or _
               StringToCheck = "^" Or StringToCheck = "&" Or StringToCheck = "*" Or StringToCheck = "(" Or StringToCheck = ")" Then
                isValid = True
            Else
                isValid = False
            End If
        ElseIf StringToCheck = "*" Then
            isValid = True
        Else
            isValid = False
        End If

        Return isValid
    End Function

    ''' <summary>
    ''' Checks a key built as IniChars, then the decimal letter sum of the username, then the
    ''' uppercased 5th and 8th characters, then MidChars, then the uppercased first character. Every
    ''' rule is checked before returning, so ErrorCode holds the code of the last rule that failed.
    ''' For example, "abcdefgh" with empty IniChars and MidChars needs "36EHA": the sum is 1+2+…+8 =
    ''' 36, the 5th and 8th characters are E and H, and the first is A.
    ''' </summary>
    Function Engine0Validator(Username As String, Password As String, ByRef ErrorCode As String) As Boolean
        Try
            Dim blValidKey As Boolean = True

            If Strings.Left(Password, IniChars.Length) <> IniChars Then 'Initial String in Pass doesn't match
                MsgBox(Strings.Left(Username, IniChars.Length) & vbCrLf & IniChars)
                ErrorCode = "-1xE0100001"
                blValidKey = False
            End If

            'Split the 1st Char value from Username Variable into 2nd array
            Dim arrValue As Integer
            ' The letters a to z count 1 to 26 after lowercasing, and every other character,
            ' including digits and spaces, counts 128. This is the same table as in
            ' Engine1Validator, Engine_0_1_2 and fncAccNumber, so all four must stay identical.
            Dim arrTotalValue() As Char = Username.ToLower.ToCharArray

            Dim TotalValue As String = "0"

            For Each charval As Char In arrTotalValue
                Select Case charval
                    Case "a"
                        arrValue = 1
                    Case "b"
                        arrValue = 2
                    Case "c"
                        arrValue = 3
                    Case "d"
                        arrValue = 4
                    Case "e"
                        arrValue = 5
                    Case "f"
                        arrValue = 6
                    Case "g"
                        arrValue = 7
                    Case "h"
                        arrValue = 8
                    Case "i"
                        arrValue = 9
                    Case "j"
                        arrValue = 10
                    Case "k"
                        arrValue = 11
                    Case "l"
                        arrValue = 12
                    Case "m"
                        arrValue = 13
                    Case "n"
                        arrValue = 14
                    Case "o"
                        arrValue = 15
                    Case "p"
                        arrValue = 16
                    Case "q"
                        arrValue = 17
                    Case "r"
                        arrValue = 18
                    Case "s"
                        arrValue = 19
                    Case "t"
                        arrValue = 20
                    Case "u"
                        arrValue = 21
                    Case "v"
                        arrValue = 22
                    Case "w"
                        arrValue = 23
                    Case "x"
                        arrValue = 24
                    Case "y"
                        arrValue = 25
                    Case "z"
                        arrValue = 26
                    Case Else
                        arrValue = 128
                End Select
                ' The running sum is kept as a string so that its digit count, TotalValue.Length,
                ' can later set the width of the numeric field in the key.
                TotalValue = CInt(TotalValue) + arrValue
            Next

            TotalValue = CInt(TotalValue)
            ' Reads exactly as many characters as the sum has digits. Non-numeric text there makes
            ' CInt throw, which leads to the Catch block and the generic code -1xE00FFFFF.
            If CInt(Mid(Password, IniChars.Length + 1, TotalValue.Length)) <> CInt(TotalValue) Then 'First calculation failure
                ErrorCode = "-1xE0101001"
                blValidKey = False
            End If

            If Mid(Password, (1 + IniChars.Length + TotalValue.Length), 2) <> (Mid(Username, 5, 1).ToUpper & Mid(Username, 8, 1).ToUpper) Then 'If third table value has something other that 2 extracted cases from Username, returns fail
                ErrorCode = "-1xE0102001"
                blValidKey = False
            End If

            If MidChars <> "" Then
                If Mid(Password, (1 + IniChars.Length + TotalValue.Length + 2), MidChars.Length) <> MidChars Then
                    ErrorCode = "-1xE0103001"
                    blValidKey = False
                End If
            End If

            ' An empty password makes this index throw, which also ends in the generic code.
            If Strings.Left(Username, 1).ToUpper <> Password(Password.Length - 1) Then 'If forth string fails, throw a -1 error
                ErrorCode = "-1xE0104001"
                blValidKey = False
            End If

            ' The total length has to be exact. For the example above it is 0 + 2 + 2 + 0 + 1 = 5
            ' characters.
            If Password.Length <> (IniChars.Length + TotalValue.Length + 2 + MidChars.Length + 1) Then 'If the last char has something other than the length's value, throw a -1 error
                ErrorCode = "-1xE0105001"
                blValidKey = False
            End If

            Return blValidKey
        Catch EX As Exception
            CreateCrashFile(EX, True, "", MsgBoxStyle.Exclamation)
            ErrorCode = ("-1xE00FFFFF")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same layout and rules as Engine0Validator, except that the numeric field holds the letter
    ''' sum cubed. For example, a sum of 36 needs the digits "46656".
    ''' </summary>
    Function Engine1Validator(Username As String, Password As String, ByRef ErrorCode As String) As Boolean
        Try
            Dim blValidKey As Boolean = True 'This variable makes sure that the program will check ALL failures before registering.

            If Strings.Left(Password, IniChars.Length) <> IniChars Then 'Initial String in Pass doesn't match
                MsgBox(Strings.Left(Username, IniChars.Length) & vbCrLf & IniChars)
                ErrorCode = "-1xE0200001"
                blValidKey = False
            End If

            'Split the 1st Char value from Username Variable into 2nd array
            Dim arrValue As Integer
            Dim arrTotalValue() As Char = Username.ToLower.ToCharArray

            Dim TotalValue As String = "0"
            For Each charval As Char In arrTotalValue
                Select Case charval
                    Case "a"
                        arrValue = 1
                    Case "b"
                        arrValue = 2
                    Case "c"
                        arrValue = 3
                    Case "d"
                        arrValue = 4
                    Case "e"
                        arrValue = 5
                    Case "f"
                        arrValue = 6
                    Case "g"
                        arrValue = 7
                    Case "h"
                        arrValue = 8
                    Case "i"
                        arrValue = 9
                    Case "j"
                        arrValue = 10
                    Case "k"
                        arrValue = 11
                    Case "l"
                        arrValue = 12
                    Case "m"
                        arrValue = 13
                    Case "n"
                        arrValue = 14
                    Case "o"
                        arrValue = 15
                    Case "p"
                        arrValue = 16
                    Case "q"
                        arrValue = 17
                    Case "r"
                        arrValue = 18
                    Case "s"
                        arrValue = 19
                    Case "t"
                        arrValue = 20
                    Case "u"
                        arrValue = 21
                    Case "v"
                        arrValue = 22
                    Case "w"
                        arrValue = 23
                    Case "x"
                        arrValue = 24
                    Case "y"
                        arrValue = 25
                    Case "z"
                        arrValue = 26
                    Case Else
                        arrValue = 128
                End Select
                TotalValue = CInt(TotalValue) + arrValue
            Next

            ' The ^ operator gives a Double, which is stored as text. A sum above 1290 gives a
            ' cube beyond Int32, so the CInt calls below throw, and the key ends in the generic
            ' error code.
            TotalValue = CInt(TotalValue) ^ 3

            If CInt(Mid(Password, IniChars.Length + 1, TotalValue.Length)) <> CInt(TotalValue) Then 'First calculation failure
                ErrorCode = "-1xE0201001"
                blValidKey = False
            End If

            If Mid(Password, (1 + IniChars.Length + TotalValue.Length), 2) <> (Mid(Username, 5, 1).ToUpper & Mid(Username, 8, 1).ToUpper) Then 'If third table value has something other that 2 extracted cases from Username, returns fail
                ErrorCode = "-1xE0202001"
                blValidKey = False
            End If

            If MidChars <> "" Then
                If Mid(Password, (1 + IniChars.Length + TotalValue.Length + 2), MidChars.Length) <> MidChars Then
                    ErrorCode = "-1xE0203001"
                    blValidKey = False
                End If
            End If

            If Strings.Left(Username, 1).ToUpper <> Password(Password.Length - 1) Then 'If forth string fails, throw a -1 error
                ErrorCode = "-1xE0204001"
                blValidKey = False
            End If

            If Password.Length <> (IniChars.Length + TotalValue.Length + 2 + MidChars.Length + 1) Then 'If the last char has something other than the length's value, throw a -1 error
                ErrorCode = "-1xE0205001"
                blValidKey = False
            End If

            Return blValidKey
        Catch EX As Exception
            CreateCrashFile(EX, True, "", MsgBoxStyle.Exclamation)
            ErrorCode = ("-1xE00FFFFF")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks keys of type 2 from Engine_0_1_2. The layout is IniChars, then RndLoopTimes random
    ''' characters, then a 5-character date block, then a 4-character random block, then MidChars,
    ''' then the username letter sum, then the date sum, then EndChars. A key shorter than the three
    ''' literals plus 16 characters is rejected at once. Unlike Engine0Validator, this returns at
    ''' the first failure. On success it sets ExpirDay, ExpirMonth and ExpirYear.
    ''' </summary>
    Function Engine2Validator(UserName As String, Password As String, Optional ByRef ErrorCode As String = "") As Boolean
        If Password.Length < (IniChars.Length + 4 + 1 + 1 + 3 + 4 + MidChars.Length + 1 + 2 + EndChars.Length) Then
            ErrorCode = "-1xE0000000"
        Else
            Dim i1 As String = Left(Password, IniChars.Length)
            Dim i3 As String = Mid(Password, IniChars.Length + 1, RndLoopTimes)
            Dim i4 As String = Mid(Password, IniChars.Length + 1 + RndLoopTimes, 5)
            Dim i5 As String = Mid(Password, IniChars.Length + 1 + RndLoopTimes + 5, 4)
            Dim i6 As String = Mid(Password, IniChars.Length + 1 + RndLoopTimes + 5 + 4, MidChars.Length)
            Dim i7 As String
            Dim i9 As String
            Dim i10 As Integer
            Dim i11 As String

            ' In the date block, character 1 is the scrambled day, character 2 the scrambled
            ' month, characters 3–4 the first year part as two digits, and character 5 the
            ' scrambled second year part. An unknown character decodes to -1.
            Dim ied0 As String = UnscrambleCharToInteger(CChar(Left(i4, 1)))
            Dim inm0 As String = UnscrambleCharToInteger(CChar(Mid(i4, 2, 1)))
            Dim iyd0 As String = Mid(i4, 3, 2)
            Dim iyd1 As String = UnscrambleCharToInteger(CChar(Right(i4, 1)))

            If IsNumeric(ied0) And IsNumeric(inm0) And IsNumeric(iyd0) And IsNumeric(iyd1) Then
                ' This date sum must equal the number stored near the end of the key. For example,
                ' the characters C, E, "12" and G decode to 3, 5, 12 and 7, which sum to 27.
                i9 = CInt(ied0) + CInt(inm0) + CInt(iyd0) + CInt(iyd1)
            Else
                ErrorCode = "-1xE0001001"
                Return False
            End If

            If IsNumeric(Strings.Right(Password, EndChars.Length + 2)) Then
                ' Takes as many digits as the date sum has, immediately before EndChars, as the
                ' stored date sum.
                i10 = CInt(Strings.Left(Strings.Right(Password, EndChars.Length + i9.Length), i9.Length))
            Else
                ErrorCode = "-1xE0002001"
                Return False
            End If

            ' The rest of the key after MidChars starts with the username sum. Its expected width
            ' comes from fncAccNumber, so a name with a different sum length shifts what is read.
            i11 = Mid(Password, IniChars.Length + 1 + RndLoopTimes + 5 + 4 + MidChars.Length)
            Dim i12 As String = Strings.Left(i11, fncAccNumber(UserName).Length)
            i7 = EndChars

            ' The shape check also requires the first two date-block characters to be non-numeric,
            ' characters 3–4 to be numeric, and the last one to be non-numeric. This matches what
            ' ScrambleIntegerToChar and two-digit formatting produce.
            If i1 = IniChars And i6 = MidChars And i7 = EndChars And IsNumeric(i12) And Not IsNumeric(Strings.Left(i4, 2)) And IsNumeric(Strings.Mid(i4, 3, 2)) And Not IsNumeric(Right(i4, 1)) Then
                For ichrcount As Integer = 0 To ScrRandomClass.Rank - 1
                    If CheckRandomString(Mid(i3, ichrcount + 1, 1), ScrRandomClass(ichrcount)) = False Then
                        ErrorCode = "-1xE0003001"
                        Return False
                    End If
                    If CheckRandomString(Mid(i5, ichrcount + 1, 1), ScrRandomClass(ichrcount)) = False Then
                        ErrorCode = "-1xE0004001"
                        Return False
                    End If
                Next

                If fncAccNumber(UserName) <> i12 Then
                    ErrorCode = "-1xE0005001"
                    Return False
                ElseIf i10 <> CInt(i9) Then
                    ErrorCode = "-1xE0006001"
                    Return False
                Else
                    ExpirDay = ied0
                    ExpirMonth = inm0
                    ' The year is rebuilt by joining the first part with the second part formatted
                    ' to two digits. For example, "12" and 3 give "1203".
                    ExpirYear = iyd0 & String.Format("{0:00}", CInt(iyd1))
                    Return True
                End If
            Else
                ErrorCode = "-1xE0007001"
                Return False
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Builds a key from a name. Types 0 and 1 produce the formats that Engine0Validator and
    ''' Engine1Validator check: the plain letter sum, or the sum cubed. Type 2 adds random blocks, a
    ''' scrambled date block, the username sum and the date sum for Engine2Validator, using the
    ''' module's expiry parts and literals. Any other type returns just the plain sum as text.
    ''' </summary>
    Function Engine_0_1_2(LicenseName As String, EngineType As Integer, RandomClassNo As String) As String
        Dim str As String
        Dim strNumber As String

        'Convert Username chars to numeric values and store them
        Dim arrTotalValue() As Char = LicenseName.ToLower.ToCharArray

        Dim arrValue As Integer
        Dim TotalValue As String = "0"

        'Convert Username chars to numeric values and store Total sum of these values to TotalValue Variable
        For Each charval As Char In arrTotalValue
            Select Case charval
                Case "a"
                    arrValue = 1
                Case "b"
                    arrValue = 2
                Case "c"
                    arrValue = 3
                Case "d"
                    arrValue = 4
                Case "e"
                    arrValue = 5
                Case "f"
                    arrValue = 6
                Case "g"
                    arrValue = 7
                Case "h"
                    arrValue = 8
                Case "i"
                    arrValue = 9
                Case "j"
                    arrValue = 10
                Case "k"
                    arrValue = 11
                Case "l"
                    arrValue = 12
                Case "m"
                    arrValue = 13
                Case "n"
                    arrValue = 14
                Case "o"
                    arrValue = 15
                Case "p"
                    arrValue = 16
                Case "q"
                    arrValue = 17
                Case "r"
                    arrValue = 18
                Case "s"
                    arrValue = 19
                Case "t"
                    arrValue = 20
                Case "u"
                    arrValue = 21
                Case "v"
                    arrValue = 22
                Case "w"
                    arrValue = 23
                Case "x"
                    arrValue = 24
                Case "y"
                    arrValue = 25
                Case "z"
                    arrValue = 26
                Case Else
                    arrValue = 128
            End Select
            TotalValue = CInt(TotalValue) + arrValue
        Next

        If EngineType = 0 Then
            TotalValue = CInt(TotalValue)
            TotalValue = IniChars & TotalValue & Mid(LicenseName, 5, 1).ToUpper & Mid(LicenseName, 8, 1).ToUpper & MidChars & Mid(LicenseName, 1, 1).ToUpper
        ElseIf EngineType = 1 Then
            TotalValue = CInt(TotalValue) ^ 3
            TotalValue = IniChars & TotalValue & Mid(LicenseName, 5, 1).ToUpper & Mid(LicenseName, 8, 1).ToUpper & MidChars & Mid(LicenseName, 1, 1).ToUpper
        ElseIf EngineType = 2 Then
            Dim ImportantValue1 As Integer = CInt(TotalValue)
            Dim RndObj As New Random
            Dim RndNum As Integer = 0

            ' RndNum is from 1 to 10. When it is 10, the second call gets 11, which every class
            ' branch of doRandomString treats as out of range and stops there, returning the
            ' partial string.
            RndNum = RndObj.Next(1, 11)
            strNumber = doRandomString(RandomClassNo, RndNum)

            str = ScrambleIntegerToChar(ExpirDay) & ScrambleIntegerToChar(ExpirMonth) & String.Format("{0:00}", ExpirYear1) & ScrambleIntegerToChar(ExpirYear2)
            ' This sum is what Engine2Validator recomputes from the decoded date block and
            ' compares with the digits before EndChars.
            Dim ImportantValue2 As Integer = ExpirDay + ExpirMonth + ExpirYear1 + ExpirYear2
            Dim RndNum2 As String = doRandomString(RandomClassNo, RndNum + 1)

            TotalValue = IniChars & strNumber & str & RndNum2 & MidChars & ImportantValue1 & ImportantValue2 & EndChars
        End If

        Return TotalValue
    End Function

    ''' <summary>
    ''' RandomClassNo is read as a first class digit, a last class digit, and a two-digit step taken
    ''' from its last two characters. For each class in that range, one character is chosen by
    ''' randomNum and prepended. For example, "2401" with randomNum 3 gives "e", then "de", then
    ''' "vde". Class 1 yields the digits 1 to 10, so 10 adds two characters. A class above 7
    ''' replaces the result with "*" and shows a message.
    ''' </summary>
    Function doRandomString(RandomClassNo As String, ByVal randomNum As Integer) As String
        Dim Actualstr As String = ""
        Dim RndClassNoStart As Integer = CInt(Strings.Left(RandomClassNo, 1))
        Dim RndObj As Random
        Dim RndClassNoEnd As Integer = CInt(Mid(RandomClassNo, 2, 1))
        Dim RndClassNoLoopTimes As Integer = CInt(Right(RandomClassNo, 2))
        Dim i As Integer

        For i = RndClassNoStart To RndClassNoEnd Step RndClassNoLoopTimes
            Dim str As String = ""
            If i = 1 Then
                If randomNum = 1 Then
                    str = "1"
                ElseIf randomNum = 2 Then
                    str = "2"
                ElseIf randomNum = 3 Then
                    str = "3"
                ElseIf randomNum = 4 Then
                    str = "4"
                ElseIf randomNum = 5 Then
                    str = "5"
                ElseIf randomNum = 6 Then
                    str = "6"
                ElseIf randomNum = 7 Then
                    str = "7"
                ElseIf randomNum = 8 Then
                    str = "8"
                ElseIf randomNum = 9 Then
                    str = "9"
                ElseIf randomNum = 10 Then
                    str = "10"
                Else
                    RndObj = New Random
                    randomNum = RndObj.Next(1, 11)
                    Return Actualstr
                End If
                Actualstr = str & Actualstr
            ElseIf i = 2 Then
                If randomNum = 1 Then
                    str = "q"
                ElseIf randomNum = 2 Then
                    str = "w"
                ElseIf randomNum = 3 Then
                    str = "e"
                ElseIf randomNum = 4 Then
                    str = "r"
                ElseIf randomNum = 5 Then
                    str = "t"
                ElseIf randomNum = 6 Then
                    str = "y"
                ElseIf randomNum = 7 Then
                    str = "u"
                ElseIf randomNum = 8 Then
                    str = "i"
                ElseIf randomNum = 9 Then
                    str = "o"
                ElseIf randomNum = 10 Then
                    str = "p"
                Else
                    RndObj = New Random
                    randomNum = RndObj.Next(1, 11)
                    Return Actualstr
                End If
                Actualstr = str & Actualstr
            ElseIf i = 3 Then
                If randomNum = 1 Then
                    str = "a"
                ElseIf randomNum = 2 Then
                    str = "s"
                ElseIf randomNum = 3 Then
                    str = "d"
                ElseIf randomNum = 4 Then
                    str = "f"
                ElseIf randomNum = 5 Then
                    str = "g"
                ElseIf randomNum = 6 Then
                    str = "h"
                ElseIf randomNum = 7 Then
                    str = "j"
                ElseIf randomNum = 8 Then
                    str = "k"
                ElseIf randomNum = 9 Then
                    str = "l"
                ElseIf randomNum = 10 Then
                    str = "z"
                Else
                    RndObj = New Random
                    randomNum = RndObj.Next(1, 11)
                    Return Actualstr
                End If
                Actualstr = str & Actualstr
            ElseIf i = 4 Then
                If randomNum = 1 Then
                    str = "x"
                ElseIf randomNum = 2 Then
                    str = "c"
                ElseIf randomNum = 3 Then
                    str = "v"
                ElseIf randomNum = 4 Then
                    str = "b"
                ElseIf randomNum = 5 Then
                    str = "n"
                ElseIf randomNum = 6 Then
                    str = "m"
                ElseIf randomNum = 7 Then
                    str = "Q"
                ElseIf randomNum = 8 Then
                    str = "W"
                ElseIf randomNum = 9 Then
                    str = "E"
                ElseIf randomNum = 10 Then
                    str = "R"
                Else
                    RndObj = New Random
                    randomNum = RndObj.Next(1, 11)
                    Return Actualstr
                End If
                Actualstr = str & Actualstr
            ElseIf i = 5 Then
                If randomNum = 1 Then
                    str = "T"
                ElseIf randomNum = 2 Then
                    str = "Y"
                ElseIf randomNum = 3 Then
                    str = "U"
                ElseIf randomNum = 4 Then
                    str = "I"
                ElseIf randomNum = 5 Then
                    str = "O"
                ElseIf randomNum = 6 Then
                    str = "P"
                ElseIf randomNum = 7 Then
                    str = "A"
                ElseIf randomNum = 8 Then
                    str = "S"
                ElseIf randomNum = 9 Then
                    str = "D"
                ElseIf randomNum = 10 Then
                    str = "F"
                Else
                    RndObj = New Random
                    randomNum = RndObj.Next(1, 11)
                    Return Actualstr
                End If
                Actualstr = str & Actualstr
            ElseIf i = 6 Then
                If randomNum = 1 Then
                    str = "G"
                ElseIf randomNum = 2 Then
                    str = "H"
                ElseIf randomNum = 3 Then
                    str = "J"
                ElseIf randomNum = 4 Then
                    str = "K"
                ElseIf randomNum = 5 Then
                    str = "L"
                ElseIf randomNum = 6 Then
                    str = "Z"
                ElseIf randomNum = 7 Then
                    str = "X"
                ElseIf randomNum = 8 Then
                    str = "C"
                ElseIf randomNum = 9 Then
                    str = "V"
                ElseIf randomNum = 10 Then
                    str = "B"
                Else
                    RndObj = New Random
                    randomNum = RndObj.Next(1, 11)
                    Return Actualstr
                End If
                Actualstr = str & Actualstr
            ElseIf i = 7 Then
                If randomNum = 1 Then
                    str = "!"
                ElseIf randomNum = 2 Then
                    str = "@"
                ElseIf randomNum = 3 Then
                    str = "#"
                ElseIf randomNum = 4 Then
                    str = "$"
                ElseIf randomNum = 5 Then
                    str = "%"
                ElseIf randomNum = 6 Then
                    str = "^"
                ElseIf randomNum = 7 Then
                    str = "&"
                ElseIf randomNum = 8 Then
                    str = "*"
                ElseIf randomNum = 9 Then
                    str = "("
                ElseIf randomNum = 10 Then
                    str = ")"
                Else
                    RndObj = New Random
                    randomNum = RndObj.Next(1, 11)
                    Return Actualstr
                End If
                Actualstr = str & Actualstr
            Else
                Actualstr = "*"
                MsgBox("Not a valid loop number!")
            End If
        Next

        Return Actualstr
    End Function
#End Region


    ''' <summary>
    ''' Returns the letter sum of the name as decimal text, using the same table as the engines: a
    ''' to z count 1 to 26 and any other character counts 128. For example, "abc" gives "6", "a1"
    ''' gives "129", and an empty name gives "0". Engine2 keys embed this value, and
    ''' Engine2Validator compares against it.
    ''' </summary>
    Function fncAccNumber(UserName As String) As String
        Dim arrFullUserName() As Char = UserName.ToLower.ToCharArray
        Dim returnvalue As String = "0"
        Dim arrValue As Integer

        Dim i As Integer = 0

        For Each letter As Char In arrFullUserName
            Select Case letter
                Case "a"
                    arrValue = 1
                Case "b"
                    arrValue = 2
                Case "c"
                    arrValue = 3
                Case "d"
                    arrValue = 4
                Case "e"
                    arrValue = 5
                Case "f"
                    arrValue = 6
                Case "g"
                    arrValue = 7
                Case "h"
                    arrValue = 8
                Case "i"
                    arrValue = 9
                Case "j"
                    arrValue = 10
                Case "k"
                    arrValue = 11
                Case "l"
                    arrValue = 12
                Case "m"
                    arrValue = 13
                Case "n"
                    arrValue = 14
                Case "o"
                    arrValue = 15
                Case "p"
                    arrValue = 16
                Case "q"
                    arrValue = 17
                Case "r"
                    arrValue = 18
                Case "s"
                    arrValue = 19
                Case "t"
                    arrValue = 20
                Case "u"
                    arrValue = 21
                Case "v"
                    arrValue = 22
                Case "w"
                    arrValue = 23
                Case "x"
                    arrValue = 24
                Case "y"
                    arrValue = 25
                Case "z"
                    arrValue = 26
                Case Else
                    arrValue = 128
            End Select
            returnvalue = CInt(returnvalue) + arrValue
        Next

        Return returnvalue
    End Function

#Region "Registration Procedure"
    'Called on startup when User clicks No on the warning message and on Register>Register menu
    Sub RegistrationProcedure(Optional onCancelClose As Boolean = False)
        frmRegister.TopMost = True
        Dim result As DialogResult = frmRegister.ShowDialog()

        If onCancelClose = True Then
            ' When onCancelClose is set, any dialog result other than OK ends the application.
            If result <> DialogResult.OK OrElse result = DialogResult.Cancel Then
                Application.Exit()
                Exit Sub
            End If
        End If
    End Sub
#End Region

#Region "Value Loaders"
    ''' <summary>
    ''' Reads the two-line license file that WriteUserInfoToRegistryAndToHDD writes, relying on
    ''' ReadFile to fill strLocalLicenseFile with its lines. The Substring offsets skip the 14- and
    ''' 16-character prefixes. If the folder or file is missing, the name becomes "None" and the
    ''' serial "0". A name other than "trial" in any letter case takes the passed form out of trial
    ''' mode.
    ''' </summary>
    Sub LoadUsernamePass(frm As frmMain)
        Dim frmMain As frmMain = frm

        If System.IO.Directory.Exists(strLicensePath) Then
            If System.IO.File.Exists(strLicenseFile) Then
                ReadFile(strLicenseFile, strLocalLicenseFile, "ReadToEnd", False, 1)
                UserName = strLocalLicenseFile(0).Substring(14)
                SerialNumber = strLocalLicenseFile(1).Substring(16)
                If UserName.ToLower <> "trial" Then
                    frmMain.TRIAL = False
                    frmMain.mniRegistrationMenu.Visible = False
                End If
            Else
                UserName = "None"
                SerialNumber = "0"
            End If
        Else
            UserName = "None"
            SerialNumber = "0"
        End If

        ' Clears only the local reference; the caller's form is unaffected.
        frmMain = Nothing
    End Sub

    ''' <summary>
    ''' Maps 1–26 to A–Z, 27–52 to a–z and 53–99 to symbols. For example, 12 gives "L" and 31 gives
    ''' "e". A number outside 1–99 returns the default Char. UnscrambleCharToInteger is the reverse
    ''' table, so both must change together.
    ''' </summary>
    Function ScrambleIntegerToChar(Number As Integer) As Char
        Dim strAscii As Char = Nothing

        Select Case Number
            Case 1
                strAscii = "A"c
            Case 2
                strAscii = "B"
            Case 3
                strAscii = "C"
            Case 4
                strAscii = "D"
            Case 5
                strAscii = "E"
            Case 6
                strAscii = "F"
            Case 7
                strAscii = "G"
            Case 8
                strAscii = "H"
            Case 9
                strAscii = "I"
            Case 10
                strAscii = "J"
            Case 11
                strAscii = "K"
            Case 12
                strAscii = "L"
            Case 13
                strAscii = "M"
            Case 14
                strAscii = "N"
            Case 15
                strAscii = "O"
            Case 16
                strAscii = "P"
            Case 17
                strAscii = "Q"
            Case 18
                strAscii = "R"
            Case 19
                strAscii = "S"
            Case 20
                strAscii = "T"
            Case 21
                strAscii = "U"
            Case 22
                strAscii = "V"
            Case 23
                strAscii = "W"
            Case 24
                strAscii = "X"
            Case 25
                strAscii = "Y"
            Case 26
                strAscii = "Z"
            Case 27
                strAscii = "a"
            Case 28
                strAscii = "b"
            Case 29
                strAscii = "c"
            Case 30
                strAscii = "d"
            Case 31
                strAscii = "e"
            Case 32
                strAscii = "f"
            Case 33
                strAscii = "g"
            Case 34
                strAscii = "h"
            Case 35
                strAscii = "i"
            Case 36
                strAscii = "j"
            Case 37
                strAscii = "k"
            Case 38
                strAscii = "l"
            Case 39
                strAscii = "m"
            Case 40
                strAscii = "n"
            Case 41
                strAscii = "o"
            Case 42
                strAscii = "p"
            Case 43
                strAscii = "q"
            Case 44
                strAscii = "r"
            Case 45
                strAscii = "s"
            Case 46
                strAscii = "t"
            Case 47
                strAscii = "u"
            Case 48
                strAscii = "v"
            Case 49
                strAscii = "w"
            Case 50
                strAscii = "x"
            Case 51
                strAscii = "y"
            Case 52
                strAscii = "z"
            Case 53
                strAscii = "!"
            Case 54
                strAscii = "@"
            Case 55
                strAscii = "#"
            Case 56
                strAscii = "$"
            Case 57
                strAscii = "%"
            Case 58
                strAscii = "^"
            Case 59
                strAscii = "&"
            Case 60
                strAscii = "*"
            Case 61
                strAscii = "("
            Case 62
                strAscii = ")"
            Case 63
                strAscii = "`"
            Case 64
                strAscii = "~"
            Case 65
                strAscii = "["
            Case 66
                strAscii = "]"
            Case 67
                strAscii = "{"
            Case 68
                strAscii = "}"
            Case 69
                strAscii = "-"
            Case 70
                strAscii = "_"
            Case 71
                strAscii = "="
            Case 72
                strAscii = "+"
            Case 73
                strAscii = "\"
            Case 74
                strAscii = "|"
            Case 75
                strAscii = ";"
            Case 76
                strAscii = ":"
            Case 77
                strAscii = "'"
            Case 78
                strAscii = ","
            Case 79
                strAscii = "<"
            Case 80
                strAscii = "."
            Case 81
                strAscii = ">"
            Case 82
                strAscii = "/"
            Case 83
                strAscii = "?"
            Case 84
                strAscii = "¢"
            Case 85
                strAscii = "£"
            Case 86
                strAscii = "¤"
            Case 87
                strAscii = "¥"
            Case 88
                strAscii = "¦"
            Case 89
                strAscii = "§"
            Case 90
                strAscii = "©"
            Case 91
                strAscii = "ª"
            Case 92
                strAscii = "«"
            Case 93
                strAscii = "¬"
            Case 94
                strAscii = "¶"
            Case 95
                strAscii = "¯"
            Case 96
                strAscii = "°"
            Case 97
                strAscii = "±"
            Case 98
                strAscii = "¿"
            Case 99
                strAscii = "Ð"
        End Select

        Return strAscii
    End Function

    ''' <summary>
    ''' Reverse of ScrambleIntegerToChar. A character not in the table returns -1, which callers
    ''' still see as numeric.
    ''' </summary>
    Function UnscrambleCharToInteger(DateNumber As Char) As Integer
        Dim strBack As Integer = -1

        Select Case DateNumber
            Case "A"c
                strBack = 1
            Case "B"
                strBack = 2
            Case "C"
                strBack = 3
            Case "D"
                strBack = 4
            Case "E"
                strBack = 5
            Case "F"
                strBack = 6
            Case "G"
                strBack = 7
            Case "H"
                strBack = 8
            Case "I"
                strBack = 9
            Case "J"
                strBack = 10
            Case "K"
                strBack = 11
            Case "L"
                strBack = 12
            Case "M"
                strBack = 13
            Case "N"
                strBack = 14
            Case "O"
                strBack = 15
            Case "P"
                strBack = 16
            Case "Q"
                strBack = 17
            Case "R"
                strBack = 18
            Case "S"
                strBack = 19
            Case "T"
                strBack = 20
            Case "U"
                strBack = 21
            Case "V"
                strBack = 22
            Case "W"
                strBack = 23
            Case "X"
                strBack = 24
            Case "Y"
                strBack = 25
            Case "Z"
                strBack = 26
            Case "a"
                strBack = 27
            Case "b"
                strBack = 28
            Case "c"
                strBack = 29
            Case "d"
                strBack = 30
            Case "e"
                strBack = 31
            Case "f"
                strBack = 32
            Case "g"
                strBack = 33
            Case "h"
                strBack = 34
            Case "i"
                strBack = 35
            Case "j"
                strBack = 36
            Case "k"
                strBack = 37
            Case "l"
                strBack = 38
            Case "m"
                strBack = 39
            Case "n"
                strBack = 40
            Case "o"
                strBack = 41
            Case "p"
                strBack = 42
            Case "q"
                strBack = 43
            Case "r"
                strBack = 44
            Case "s"
                strBack = 45
            Case "t"
                strBack = 46
            Case "u"
                strBack = 47
            Case "v"
                strBack = 48
            Case "w"
                strBack = 49
            Case "x"
                strBack = 50
            Case "y"
                strBack = 51
            Case "z"
                strBack = 52
            Case "!"c
                strBack = 53
            Case "@"
                strBack = 54
            Case "#"
                strBack = 55
            Case "$"
                strBack = 56
            Case "%"
                strBack = 57
            Case "^"
                strBack = 58
            Case "&"
                strBack = 59
            Case "*"
                strBack = 60
            Case "("
                strBack = 61
            Case "`"
                strBack = 63
            Case "~"
                strBack = 64
            Case "["
                strBack = 65
            Case "]"
                strBack = 66
            Case "{"
                strBack = 67
            Case "}"
                strBack = 68
            Case "-"
                strBack = 69
            Case "_"
                strBack = 70
            Case "="
                strBack = 71
            Case "+"
                strBack = 72
            Case "\"c
                strBack = 73
            Case "|"
                strBack = 74
            Case ";"
                strBack = 75
            Case ":"
                strBack = 76
            Case "'"
                strBack = 77
            Case ","
                strBack = 78
            Case "<"
                strBack = 79
            Case "."
                strBack = 80
            Case ">"
                strBack = 81
            Case "/"
                strBack = 82
            Case "?"
                strBack = 83
            Case "¢"
                strBack = 84
            Case "£"
                strBack = 85
            Case "¤"
                strBack = 86
            Case "¥"
                strBack = 87
            Case "¦"
                strBack = 88
            Case "§"
                strBack = 89
            Case "©"
                strBack = 90
            Case "ª"
                strBack = 91
            Case "«"
                strBack = 92
            Case "¬"
                strBack = 93
            Case "¶"
                strBack = 94
            Case "¯"
                strBack = 95
            Case "°"
                strBack = 96
            Case "±"
                strBack = 97
            Case "¿"
                strBack = 98
            Case "Ð"
                strBack = 99
        End Select

        Return strBack
    End Function

    ''' <summary>
    ''' Shows the expiry date and the number of days left only when an expiry was loaded, meaning
    ''' the value differs from the sentinel, and it is still in the future. Otherwise it shows the
    ''' expired message.
    ''' </summary>
    Sub ShowExpirationDateMsg()
        'Registration key has expiration date and has not expired yet
        If ExpirationDateOfRegistrySN <> New Date(627656256000000000) AndAlso ExpirationDateOfRegistrySN > Today Then
            Dim tsDaysLeft As TimeSpan = ExpirationDateOfRegistrySN.Subtract(Today)
            MsgBox(strModLanguage(28) & vbCrLf & ExpirationDateOfRegistrySN.ToLongDateString & vbCrLf & vbCrLf & strModLanguage(31) & tsDaysLeft.TotalDays & strModLanguage(32), MsgBoxStyle.Information)
        Else
            MsgBox(strModLanguage(29) & vbCrLf & strModLanguage(52), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' CInt of the division rounds half to even. For example, 7 / 2 = 3.5 gives 4 and 5 / 2 = 2.5
    ''' gives 2. A multiplicator of 0 makes the Double infinite and CInt then overflows.
    ''' </summary>
    Function LoadEditionNumber(CodedEditionNumber As String, Multiplicator As Integer) As Integer
        'int      = ( double       ) int
        LoadEditionNumber = CInt(CInt(CodedEditionNumber) / Multiplicator)
    End Function
#End Region

#Region "Email sending on Registration"
    ''' <summary>
    ''' Works out the earlier registration details, then builds a semicolon-separated record of the
    ''' user, the machine and the key, and mails it. Explicit PreviousUserName or
    ''' PreviousSerialNumber values take priority over those stored in the registry. Either one not
    ''' being "null" marks the call as an upgrade. Failing to read the registry is ignored and
    ''' leaves both as "null".
    ''' </summary>
    Sub SendRegistrationEmail(Optional ByVal ErrorCode As String = "", Optional PreviousUserName As String = "null", _
                              Optional PreviousSerialNumber As String = "null", Optional ByRef HasAlreadyRegisered As Boolean = False)
        Dim CurrentPreviousUsername, CurrentPreviousSerialNumber As String
        CurrentPreviousUsername = "null"
        CurrentPreviousSerialNumber = "null"

        Dim RegPreviousUsername, RegPreviousSerialNumber As String
        RegPreviousUsername = "null"
        RegPreviousSerialNumber = "null"

        Try
            Try
                RegPreviousUsername = Registry.GetValue(strProgramRegistryKeyName, strPreviousUsernameValueName, "null").ToString
                RegPreviousSerialNumber = Registry.GetValue(strProgramRegistryKeyName, strPreviousSerialNumberValueName, "null").ToString
            Catch ex As Exception

            End Try
            If PreviousUserName <> "null" OrElse PreviousSerialNumber <> "null" Then
                CurrentPreviousUsername = PreviousUserName
                CurrentPreviousSerialNumber = PreviousSerialNumber
                HasAlreadyRegisered = True
            Else
                If RegPreviousUsername <> "null" OrElse RegPreviousSerialNumber <> "null" Then
                    CurrentPreviousUsername = RegPreviousUsername
                    CurrentPreviousSerialNumber = RegPreviousSerialNumber
                    HasAlreadyRegisered = True
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            ' With no connection, the earlier details are saved in the registry and the sent flag
            ' is set to False, so a later call can resend them.
            If CheckInternetAvailability("http://www.google.gr") = True Then
                Dim CurrentEditionName As String = ""

                Try
                    CurrentEditionName = EditionsNames(EditionNum)
                Catch ex As Exception
                End Try

                Dim strRegBody As String
                With My.Computer.Info
                    ' The record starts with fixed fields and today's date as year, month and day
                    ' digits, followed by the user fields. The serial is passed through Cypher.
                    ' The edition number and name, the Windows user name, the OS name and version,
                    ' and the UI culture come last. The receiving side splits on ";", so field
                    ' order and count must stay fixed.
                    strRegBody = vbCrLf & "False" & ";" & "null" & ";" & "1" & ";" & "-1" & ";" & String.Format("{0:D4}{1:D2}{2:D2}", Today.Year, Today.Month, Today.Day) & ";" & "<PaymentMethod>" & ";" & _
                            UserName & ";" & _
                            Cypher(SerialNumber, CypherEncryptionNum) & ";" & _
                            UserEmail & ";" & _
                            UserCountry & ";" & _
                            UserCity & ";" & _
                            UserStreetAddress & ";" & _
                            UserZipCode & ";" & _
                            UserLandlineNumber & ";" & _
                            UserMobileNumber & ";" & _
                            EditionNum & ";" & _
                            CurrentEditionName & ";" & _
                            My.User.Name & ";" & _
                            .OSFullName & ";" & _
                            .OSVersion & ";" & _
                            .InstalledUICulture.ToString & ";"
                End With

                If HasAlreadyRegisered = True Then
                    strRegBody &= "PreviousInfo{ " & "Name: " & CurrentPreviousUsername & ", " & "Pass: " & CurrentPreviousSerialNumber & " }" & ";" & "null" & vbCrLf & vbCrLf & "Upgrade from:" & vbCrLf & "Username: " & CurrentPreviousUsername & vbCrLf & "Password:" & CurrentPreviousSerialNumber
                Else
                    strRegBody &= "null" & ";" & "null"
                End If

                Dim att(-1) As String
                ' The sender, password, recipient and host come from the application settings,
                ' decoded with DecypherToText at MailSettingsCipherLevel. The result sets
                ' isEmailSent.
                isEmailSent = SendEmail(strRegBody, True, DecypherToText(My.Settings.mFrom, MailSettingsCipherLevel), DecypherToText(My.Settings.mPW, MailSettingsCipherLevel), DecypherToText(My.Settings.mTo, MailSettingsCipherLevel), DecypherToText(My.Settings.mClientHost, MailSettingsCipherLevel), att, "Reg: ", My.Settings.mSSL, False, My.Settings.mPort)

                If isEmailSent = True Then
                    Registry.SetValue(strProgramRegistryKeyName, strIsEmailSentValueName, "True")

                    'Delete Previous user and password info
                    Registry.CurrentUser.OpenSubKey(strProgramRegistrySubKey, True).DeleteValue(strPreviousSerialNumberValueName, False)
                    Registry.CurrentUser.OpenSubKey(strProgramRegistrySubKey, True).DeleteValue(strPreviousUsernameValueName, False)

                    'Write registration Boolian true if SendEmail returns True
                    strReCheck_EmailSent(41) = "                <value>True</value>"
                    WriteText(strSentSecEmail, strReCheck_EmailSent, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                Else
                    'If ReCheck in Registration form is again succesful and this command runs again, then the registry key will only be modified, preserving the try-before-you-buy
                    Registry.SetValue(strProgramRegistryKeyName, strPreviousUsernameValueName, CurrentPreviousUsername)
                    Registry.SetValue(strProgramRegistryKeyName, strPreviousSerialNumberValueName, CurrentPreviousSerialNumber)
                    Registry.SetValue(strProgramRegistryKeyName, strIsEmailSentValueName, "False")
                    'Write registration Boolian false if SendEmail returns False
                    strReCheck_EmailSent(41) = "                <value>False</value>"
                    WriteText(strSentSecEmail, strReCheck_EmailSent, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)

                End If
            Else
                Registry.SetValue(strProgramRegistryKeyName, strPreviousUsernameValueName, CurrentPreviousUsername)
                Registry.SetValue(strProgramRegistryKeyName, strPreviousSerialNumberValueName, CurrentPreviousSerialNumber)
                Registry.SetValue(strProgramRegistryKeyName, strIsEmailSentValueName, "False")
                isEmailSent = False
                Exit Sub
            End If
        Catch EX As Exception
            ' The exception text is only put into the local ErrorCode. The earlier details and a
            ' False flag are saved so that a retry is possible.
            ErrorCode = EX.ToString
            Registry.SetValue(strProgramRegistryKeyName, strPreviousUsernameValueName, CurrentPreviousUsername)
            Registry.SetValue(strProgramRegistryKeyName, strPreviousSerialNumberValueName, CurrentPreviousSerialNumber)
            Registry.SetValue(strProgramRegistryKeyName, strIsEmailSentValueName, "False")
            isEmailSent = False
        End Try
    End Sub
#End Region

#Region "Online Licenses"
    ''' <summary>
    ''' Downloads the online license list and looks for an entry whose name matches UserName in any
    ''' letter case and whose serial matches SerialNumber exactly. It returns False only when the
    ''' download fails or the matching entry is blacklisted, in which case the stored data is
    ''' deleted. An unknown account or being offline still returns True, with AccountExists telling
    ''' the two cases apart.
    ''' </summary>
    Function doesOnlineLicenseCheckOut(Optional ByRef AccountExists As Boolean = False) As Boolean

        If isInternetAvailable = True Then
            Dim IntAcc As Integer = -1

            Try
                strOnlineLicenseFile = DownloadClient.DownloadString(MainFolderOnline & "Licenses.txt").Split(New String() {Environment.NewLine}, StringSplitOptions.None)
            Catch
                Return False
            End Try

            ' The loop below reads Licenses, so this call is relied on to fill it from the
            ' downloaded lines. Index 0 is never examined.
            LicenseClass.LoadLicenseToClass(strOnlineLicenseFile)

            For i As Integer = 1 To Licenses.Count - 1
                If Not Licenses(i).AccName Is Nothing AndAlso Not Licenses(i).Pass Is Nothing Then
                    If Licenses(i).AccName.ToLower = UserName.ToLower AndAlso Licenses(i).Pass = SerialNumber Then
                        IntAcc = i
                        Exit For
                    End If
                End If
            Next

            If IntAcc <> -1 Then 'Account Exists

                AccountExists = True

                If Licenses(IntAcc).Blacklisted Then
                    MsgBox(strModLanguage(22) & vbCrLf & strModLanguage(23) & My.Application.Info.CompanyName & "." & vbCrLf & vbCrLf & strModLanguage(24), MsgBoxStyle.Critical, strModLanguage(30) & " (" & Licenses(IntAcc).ReasonOfBL & ")")
                    DeleteUserInfoFromRegistryAndHDD()

                    Return False
                Else
                    Return True
                End If
            Else
                AccountExists = False
                Return True
            End If
        Else
            AccountExists = True 'Lie to Engines so they can self-protect via TryBeforeYouBuy
            Return True 'Lie to Online checks so they come back positively
        End If
    End Function
#End Region

#Region "Blacklisted Keys Check"
    ''' <summary>
    ''' When online, replaces the cached blacklist in the registry with the downloaded lines. Each
    ''' non-empty line is stored as "Key No.: n", numbered from 1 with no gaps. Then the cache,
    ''' whether fresh or older, is scanned in order until a value is missing. Because the scan stops
    ''' at the first gap, the writer must keep the numbering consecutive.
    ''' </summary>
    Function isKeyBlacklisted() As Boolean
        Dim strArrBlacklistedKeys() As String
        Dim strBlacklistedKeys As String

        If isInternetAvailable = True Then

            Try
                strBlacklistedKeys = DownloadClient.DownloadString(MainFolderOnline & "BlacklistedKeys.txt")
                strArrBlacklistedKeys = strBlacklistedKeys.Split(New String() {Environment.NewLine}, StringSplitOptions.None)

                ' The old cache is deleted only after the download succeeds, so a failed download
                ' keeps the previous list for the scan below.
                Registry.CurrentUser.DeleteSubKey(strBlacklistRegistrySubKey, False)
                Dim index As Integer = 1

                For i As Integer = 0 To strArrBlacklistedKeys.Length - 1
                    If strArrBlacklistedKeys(i) <> "" Then
                        Registry.SetValue(strBlacklistRegistryKeyName, "Key No.: " & index.ToString, strArrBlacklistedKeys(i))
                        index += 1
                    End If
                Next
            Catch
            End Try
        End If

        Dim BlSk As RegistryKey = Registry.CurrentUser.OpenSubKey(strBlacklistRegistrySubKey)

        If Not BlSk Is Nothing Then

            Dim index As Integer = 1
            Dim keepLooping As Boolean = True

            While keepLooping
                Dim currentKeyValue As String = BlSk.GetValue("Key No.: " & index.ToString, "").ToString
                If currentKeyValue = "" Then
                    keepLooping = False
                Else
                    ' An exact, case-sensitive match against the current SerialNumber is required.
                    If currentKeyValue = SerialNumber Then
                        Return True
                    Else
                        index += 1
                    End If
                End If
            End While
        End If

        Return False
    End Function

    ''' <summary>
    ''' On a blacklisted key, shows a message, deletes the stored registration data and restarts the
    ''' application. The ChecksOut flag is also returned.
    ''' </summary>
    Function CheckForBlacklistedKeyAndTakeAction(Optional ByRef ChecksOut As Boolean = False) As Boolean
        Dim KeyBlacklist As Boolean = isKeyBlacklisted()
        Dim err As MsgBoxResult
        If KeyBlacklist = True Then
            err = MsgBox(strModLanguage(22) & vbCrLf & strModLanguage(23) & My.Application.Info.CompanyName & ".." & vbCrLf & vbCrLf & strModLanguage(24), MsgBoxStyle.Critical)
            DeleteUserInfoFromRegistryAndHDD()
            ChecksOut = False
            RestartApplication()
        Else
            ChecksOut = True
        End If

        Return ChecksOut
    End Function
#End Region

#Region "Change Date Checks"
    ''' <summary>
    ''' A last-access date later than today means the clock was set back. The function shows a
    ''' message and asks the application to exit, but it still returns False to its caller.
    ''' </summary>
    Function CheckDateOfRegisterForCompTimeTamper(Optional ByRef ChecksOut As Boolean = False) As Boolean
        If LastAccessedDate > Today Then
            MsgBox(strModLanguage(36) & vbCrLf & strModLanguage(37), MsgBoxStyle.Critical)
            ChecksOut = False
            Application.Exit()
        Else
            ChecksOut = True
        End If

        Return ChecksOut
    End Function
#End Region

#Region "EngineKeyGenerator"
    ''' <summary>
    ''' Builds an Engine3 key from dash-separated segments. In order they are: an optional
    ''' IniChars-plus-edition segment, the hex codes of the first UserNameLengthToHex characters,
    ''' six random digits, an optional hex expiry, an optional MidChars segment, the random digits
    ''' in hex with the scrambled date appended, the edition in binary followed by the
    ''' character-code sum of the rest of the name, and an optional EndChars segment. The parameters
    ''' hide the module fields of the same names. A -1 limit disables that length check.
    ''' </summary>
    Function Engine3Generator(UserName As String, MinUserNameLength As Integer, MaxUserNameLength As Integer, _
                              UserNameLengthToHex As Integer, Optional ExpirationDate As Date = #12/19/1989#, _
                              Optional ByVal EditionNum As Integer = -1, Optional AllUpgradesEdition As Integer = -1, _
                              Optional ByVal Multiplicator As Integer = -1, Optional IniChars As String = "", _
                              Optional MidChars As String = "", Optional EndChars As String = "") As String

        Dim strFinalReg As String = String.Empty

        UserName = UserName.ToUpper
        'Common Variables
        Dim i As Integer
        Dim IntLicArr() As Integer
        Dim StrLicArr() As String

        Dim strUserName As String
        Dim SplitKey() As String

        Dim RndSt As String = "" 'First part of Random String
        Dim intHash As Integer
        Dim intArrIndex As Integer = 0
        Dim intRandomStart As Integer

        'Length prerequisites
        If UserName.Length >= MinUserNameLength OrElse MinUserNameLength = -1 Then
            If UserName.Length <= MaxUserNameLength OrElse MaxUserNameLength = -1 Then
                strUserName = UserName

#Region "Building Array"
                RndSt = ""
                i = 0

                Dim size As Integer = 3

                ' Three segments are always present: the hex username, the random digits and the
                ' hexed digits. Each ReDim below adds one optional segment, since ReDim takes an
                ' upper bound. Engine3Validator counts intLength under matching conditions, so
                ' both counts must stay in step.
                ReDim SplitKey(size - 1)

                If ExpirationDate <> #12/19/1989# Then
                    ReDim SplitKey(SplitKey.Length)
                End If

                If EditionNum <> -1 OrElse UserName.Length > UserNameLengthToHex Then
                    ReDim SplitKey(SplitKey.Length)
                End If

                If IniChars <> "" OrElse EditionNum <> -1 Then
                    ReDim SplitKey(SplitKey.Length)
                End If


                If MidChars <> "" Then
                    If EditionNum < AllUpgradesEdition OrElse AllUpgradesEdition = -1 Then
                        ReDim SplitKey(SplitKey.Length)
                    End If
                End If

                If EndChars <> "" Then
                    ReDim SplitKey(SplitKey.Length)
                End If
#End Region
                '----------------------------------------------------------------------------------------------------------------------
                'Engine 0 compatibility
                If IniChars <> "" OrElse EditionNum <> -1 Then

                    If IniChars <> "" Then
                        SplitKey(i) = IniChars
                    End If

                    If EditionNum <> -1 Then
                        ' The edition is stored multiplied, so that LoadEditionNumber can divide
                        ' it back. For example, IniChars "AB", edition 2 and a multiplicator of 3
                        ' give "AB6".
                        SplitKey(i) &= EditionNum * Multiplicator
                    End If
                    i += 1
                End If

                'USER NAME HEX AREA
                Dim UserNameDigits() As Char = Mid(strUserName, 1, UserNameLengthToHex).ToCharArray
                ReDim IntLicArr(UserNameLengthToHex - 1)
                ReDim StrLicArr(UserNameLengthToHex - 1)

                'Convert username digits to integer
                For intArrIndex = 0 To UserNameDigits.Length - 1
                    IntLicArr(intArrIndex) = AscW(UserNameDigits(intArrIndex))
                Next

                'Convert integer to hex
                For intArrIndex = 0 To IntLicArr.Length - 1
                    ' Each character code is converted to hex and padded by Zero_A_String. For
                    ' example, "ABCD" gives 41, 42, 43, 44, which join to "41424344".
                    StrLicArr(intArrIndex) = Zero_A_String(Convert.ToString(IntLicArr(intArrIndex), 16), 2, 2)
                Next

                'Add hexed username to array
                SplitKey(i) = ArrayBox(False, "", 0, False, StrLicArr, False, vbTab).Replace(vbTab, "")
                i += 1
                'End of Hex Area

                'Start of Random Area
                For inti As Integer = 0 To 5
                    intRandomStart = Rnd.Next(0, 10)
                    RndSt = RndSt & intRandomStart
                    SplitKey(i) &= intRandomStart
                Next

                i += 1

                'Expiration Date
                If ExpirationDate <> #12/19/1989# Then
                    Dim DaySt As String = Zero_A_String(Convert.ToString(ExpirationDate.Day, 16), 2, 2)
                    Dim MonSt As String = Zero_A_String(Convert.ToString(ExpirationDate.Month, 16), 2, 2)
                    Dim YearSt As String = Zero_A_String(Convert.ToString(ExpirationDate.Year, 16), 4, 4)

                    ' The day and month hex strings are two characters each and the year four,
                    ' which makes the 8-character segment Engine3Validator checks for. The D
                    ' formats have no effect on string arguments.
                    SplitKey(i) = String.Format("{0:D2}{1:D2}{2:D4}", DaySt, MonSt, YearSt)
                    i += 1
                End If

                'All upgrades edition string
                If MidChars <> "" Then
                    If EditionNum < AllUpgradesEdition OrElse AllUpgradesEdition = -1 Then
                        SplitKey(i) = MidChars
                        i += 1
                    End If
                End If

                'HEXED RANDOM NUMBERS AREA
                For intArrIndex = 1 To RndSt.Length Step 2
                    Dim tmp As String = Mid(RndSt, intArrIndex, 2)
                    Dim tmpHex As String = Convert.ToString(CInt(tmp), 16)
                    SplitKey(i) &= Zero_A_String(tmpHex, 2, 2)
                Next

                Dim expdatestring, dd, mm, yy As String
                If ExpirationDate <> #12/19/1989# Then
                    dd = String.Format("{0:D2}", ExpirationDate.Day)
                    mm = String.Format("{0:D2}", ExpirationDate.Month)
                    yy = String.Format("{0:D4}", ExpirationDate.Year)
                    expdatestring = dd & mm & yy
                    ' Four scrambled characters for the day, the month, the first two year digits
                    ' and the last two year digits make this segment 10 characters long instead of
                    ' 6.
                    SplitKey(i) &= ScrambleIntegerToChar(CInt(dd)) & ScrambleIntegerToChar(CInt(mm)) & ScrambleIntegerToChar(CInt(Strings.Left(yy, 2))) & ScrambleIntegerToChar(CInt(Strings.Right(yy, 2)))
                End If
                i += 1

                'Edition number
                If EditionNum <> -1 Then
                    ' Binary text of the edition. For example, 5 gives "101".
                    Dim StrEdition As String = Convert.ToString(EditionNum, 2)
                    SplitKey(i) = StrEdition
                End If

                'LASTCHARS AREA
                Dim LastChars As String
                Dim LastCharsArr() As Char
                If UserName.Length > UserNameLengthToHex Then
                    LastChars = Microsoft.VisualBasic.Right(UserName, UserName.Length - UserNameLengthToHex)
                    LastCharsArr = LastChars.ToCharArray

                    For intArrIndex = 0 To LastCharsArr.Length - 1
                        ' Sums the character codes of the part of the name beyond the hex prefix.
                        ' For example, for "ABCDEFG" with a prefix length of 4, "EFG" gives 69 +
                        ' 70 + 71 = 210, so edition 5 produces the segment "101210".
                        intHash += AscW(LastCharsArr(intArrIndex))
                    Next

                    SplitKey(i) &= intHash
                End If
                i += 1

                If EndChars <> "" Then
                    SplitKey(i) = EndChars
                End If
                '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------

                For intArrIndex = 0 To SplitKey.Length - 1
                    strFinalReg = strFinalReg & "-" & SplitKey(intArrIndex)
                Next
                ' Each segment was prefixed with "-", so the first character is removed.
                strFinalReg = strFinalReg.Substring(1)

                Return strFinalReg
            End If
        End If

        If UserName.Length < MinUserNameLength Then
            MsgBox("Username's length [" & UserName.Length & "] is lower than limit [" & MinUserNameLength & "]")
        ElseIf UserName.Length > MaxUserNameLength Then
            MsgBox("Username's length [" & UserName.Length & "] is greater than limit [" & MaxUserNameLength & "]")
        End If

        Return strFinalReg
    End Function
#End Region

#Region "EngineKeyValidator"
    ''' <summary>
    ''' Checks a key against the Engine3Generator layout, segment by segment, returning at the first
    ''' failure with a code that identifies the segment. Unlike the generator, the optional segments
    ''' are switched by the HasExpirationDate and hasEditionNum flags. Any exception, such as a
    ''' too-short segment or an unparsable date, returns 0xE00FFFFF.
    ''' </summary>
    Function Engine3Validator(SerialNumber As String, ByRef ErrorCode As String, UserName As String, MinUserNameLength As Integer, _
                               MaxUserNameLength As Integer, UserNameLengthToHex As Integer, _
                               Optional EditionNum As Integer = -1, Optional AllUpgradesEdition As Integer = -1, _
                               Optional HasExpirationDate As Boolean = False, Optional hasEditionNum As Boolean = False, _
                               Optional Multiplicator As Integer = -1, Optional IniChars As String = "", _
                               Optional MidChars As String = "", Optional EndChars As String = "") As Boolean

        Try

            Dim i As Integer
            Dim valid As Boolean = True

            Dim strUserName As String
            Dim intArrIndex As Integer
            Dim ScrRndSt As String = ""
            Dim RegRndSt As String = ""
            Dim intLength As Integer
            Dim strExpirationDate As Date
            Dim strEdition As Integer
            intLength = 3

            UserName = UserName.ToUpper
            strUserName = UserName

            strExpirationDate = Nothing
            If UserName.Length >= MinUserNameLength OrElse MinUserNameLength = -1 Then

                If UserName.Length <= MaxUserNameLength OrElse MaxUserNameLength = -1 Then
                    Dim SerSplit() As Char = {"-"c}
                    Dim ExtractedSerialNumber() As String = SerialNumber.Split(SerSplit)
                    Dim EditionStr As String = ""

                    If HasExpirationDate = True Then
                        intLength += 1
                    End If

                    If hasEditionNum = True OrElse UserName.Length > UserNameLengthToHex Then
                        intLength += 1
                    End If

                    If IniChars <> "" OrElse hasEditionNum = True Then
                        intLength += 1
                    End If

                    If MidChars <> "" Then
                        If EditionNum < AllUpgradesEdition OrElse AllUpgradesEdition = -1 Then
                            intLength += 1
                        End If
                    End If

                    If EndChars <> "" Then
                        intLength += 1
                    End If

                    ' The segment count is computed from the same conditions the generator uses to
                    ' size its array, so any extra or missing dash fails here.
                    If ExtractedSerialNumber.Length <> intLength Then
                        ErrorCode = "0xE0000001"
                        Return False
                    End If

                    If IniChars <> "" OrElse hasEditionNum = True Then
                        If IniChars <> "" Then
                            If ExtractedSerialNumber(i).StartsWith(IniChars) = False Then
                                ErrorCode = "0xE0001001"
                                Return False
                            End If
                        End If

                        If hasEditionNum = True Then
                            Dim CutEditionNum As String = ExtractedSerialNumber(i).Substring(IniChars.Length)

                            If ExtractedSerialNumber(i).Length <> IniChars.Length + CutEditionNum.Length Then
                                ErrorCode = "0xE0001002"
                                Return False
                            End If

                            ' strEdition is set only in this branch. The later check of the binary
                            ' edition segment compares against it, so that check depends on the
                            ' leading segment having been decoded.
                            strEdition = LoadEditionNumber(CutEditionNum, Multiplicator)

                            If strEdition <> EditionNum AndAlso EditionNum <> -1 Then
                                ErrorCode = "0xE0001003"
                                Return False
                            End If
                        End If
                        i += 1
                    End If

                    'USER NAME HEX AREA
                    Dim StrLicArr() As String
                    ReDim StrLicArr(UserNameLengthToHex - 1)
                    Dim CompareSt1 As String = ExtractedSerialNumber(i)

                    If CompareSt1.Length <> UserNameLengthToHex * 2 Then
                        ErrorCode = "0xE0002001"
                        Return False
                    End If

                    ' Splits the hex segment into two-character pairs. The expected pairs are then
                    ' rebuilt from the uppercased name and compared as joined strings.
                    For intArrIndex = 1 To CompareSt1.Length Step 2
                        StrLicArr(CInt((intArrIndex - 1) / 2)) = Mid(CompareSt1, intArrIndex, 2)
                    Next

                    Dim usernamehex As String = Mid(strUserName, 1, UserNameLengthToHex)
                    Dim charArr() As Char = usernamehex.ToCharArray
                    Dim IntLicArr() As Integer
                    ReDim IntLicArr(UserNameLengthToHex - 1)
                    Dim StrLicArr2() As String
                    ReDim StrLicArr2(UserNameLengthToHex - 1)

                    'Convert chars to integers
                    For intArrIndex = 0 To charArr.Length - 1
                        IntLicArr(intArrIndex) = AscW(charArr(intArrIndex))
                    Next

                    For intArrIndex = 0 To IntLicArr.Length - 1
                        StrLicArr2(intArrIndex) = Zero_A_String(Convert.ToString(IntLicArr(intArrIndex), 16), 2, 2)
                    Next
                    Dim CompareSt2 As String = ArrayBox(False, "", 0, False, StrLicArr2, False, vbTab).Replace(vbTab, "")
                    Dim CompareSt3 As String = ArrayBox(False, "", 0, False, StrLicArr, False, vbTab).Replace(vbTab, "")

                    If CompareSt3 <> CompareSt2 Then
                        ErrorCode = "0xE0002002"
                        Return False
                    End If
                    i += 1

                    'Random String's FIRST PART Validation 
                    If IsNumeric(ExtractedSerialNumber(i)) Then
                        RegRndSt = ExtractedSerialNumber(i)
                        i += 1
                    Else
                        ErrorCode = "0xE0003001"
                        Return False
                    End If

                    'Expiration Date
                    If HasExpirationDate = True Then
                        If ExtractedSerialNumber(i).Length = 8 Then
                            strExpirationDate = LoadHexDate(ExtractedSerialNumber(i), "dd.MM.yyyy", "{0:D2}.{1:D2}.{2:D2}")
                            i += 1
                        Else
                            ErrorCode = "0xE0004001"
                            Return False
                        End If

                    End If

                    If MidChars <> "" Then
                        If EditionNum < AllUpgradesEdition OrElse AllUpgradesEdition = -1 Then
                            If ExtractedSerialNumber(i) = MidChars Then
                                i += 1
                            Else
                                ErrorCode = "0xE0005001"
                                Return False
                            End If
                        End If
                    End If

                    'Random strings compare
                    Dim compval As Integer
                    If HasExpirationDate = True Then
                        compval = 10
                    Else
                        compval = 6
                    End If

                    If ExtractedSerialNumber(i).Length = compval Then
                        Dim CompRstr1 As String = Strings.Left(ExtractedSerialNumber(i), 6)
                        Dim intRndRegArr As Integer
                        Dim strRndRegArr As String

                        For intRndRegArr = 1 To CompRstr1.Length Step 2
                            strRndRegArr = Mid(CompRstr1, intRndRegArr, 2)
                            ' Each hex pair is turned back into a two-digit decimal. For example,
                            ' "072a63" gives 7, 42 and 99, written as "074299", which must equal
                            ' the plain random-digit segment.
                            Dim y As Integer = Convert.ToInt32(strRndRegArr, 16)
                            ScrRndSt = ScrRndSt & String.Format("{0:D2}", y)
                        Next

                        If RegRndSt <> ScrRndSt Then
                            ErrorCode = "0xE0006001"
                            Return False
                        End If

                        If HasExpirationDate = True Then
                            Dim CompRstr2 As String = ExtractedSerialNumber(i).Substring(6)
                            Dim a, b, c, d As Char
                            Dim intdd, intmm, intyy0, intyy1 As Integer
                            Dim intyy As Integer
                            Dim strExpDateToCompare As String
                            Dim dtExpDateToCompare As Date

                            a = CompRstr2.Chars(0)
                            b = CompRstr2.Chars(1)
                            c = CompRstr2.Chars(2)
                            d = CompRstr2.Chars(3)

                            intdd = UnscrambleCharToInteger(a)
                            intmm = UnscrambleCharToInteger(b)
                            intyy0 = UnscrambleCharToInteger(c)
                            intyy1 = UnscrambleCharToInteger(d)
                            ' The two scrambled year parts are joined as decimal text to form the
                            ' year. The date built from the four scrambled characters must equal
                            ' the hex expiry segment decoded earlier.
                            intyy = CInt(intyy0.ToString & intyy1)

                            strExpDateToCompare = String.Format("{0:D2}.{1:D2}.{2:D2}", intdd, intmm, intyy)
                            dtExpDateToCompare = Date.ParseExact(strExpDateToCompare, "dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture)

                            If strExpirationDate <> dtExpDateToCompare Then
                                ErrorCode = "0xE0006002"
                                Return False
                            End If
                        End If 'End of HasExpirationDate check
                        i += 1
                    Else
                        ErrorCode = "0xE0006003"
                        Return False
                    End If

                    'EDITION POSITION CHECK
                    Dim ignored As Integer = UserName.Length - UserNameLengthToHex
                    Dim intCurrEdNum, intCurrHash, intCount As Integer

                    intCurrEdNum = 0
                    intCount = 0

                    If hasEditionNum = True OrElse ignored > 0 Then 'Find the 2nd update
                        'Edition number
                        If IsNumeric(ExtractedSerialNumber(i)) Then

                            If UserName.Length > UserNameLengthToHex Then
                                Dim LastChars As String
                                Dim LastCharsArr() As Char

                                LastChars = Microsoft.VisualBasic.Right(UserName, ignored)
                                LastCharsArr = LastChars.ToCharArray

                                For intArrIndex = 0 To LastCharsArr.Length - 1
                                    intCurrHash += AscW(LastCharsArr(intArrIndex))
                                Next

                                ' The hash has a known digit count, which splits the segment. For
                                ' example, "101210" with a hash of 210 leaves "101" for the
                                ' edition.
                                intCount = intCurrHash.ToString.Length
                                If CInt(Strings.Right(ExtractedSerialNumber(i), intCount)) <> intCurrHash Then
                                    ErrorCode = "0xE0007002"
                                    Return False
                                End If
                            End If

                            If hasEditionNum = True Then
                                Dim strCompareEdNum As String = Strings.Left(ExtractedSerialNumber(i), ExtractedSerialNumber(i).Length - intCount)
                                ' The remaining leading text is read as binary and must equal the
                                ' edition taken from the first segment. For example, "101" must
                                ' equal 5.
                                Dim ul_CompareEdNum As ULong = Convert.ToUInt64(strCompareEdNum, 2)
                                intCurrEdNum = strCompareEdNum.ToString.Length
                                If ul_CompareEdNum <> strEdition Then
                                    ErrorCode = "0xE0007001"
                                    Return False
                                End If
                            End If

                            ' The edition digits and the hash digits together must cover the whole
                            ' segment, so any extra characters fail.
                            If (intCurrEdNum + intCount) <> ExtractedSerialNumber(i).Length Then
                                ErrorCode = "0xE0007003"
                                Return False
                            End If
                            i += 1
                        Else
                            ErrorCode = "0xE0007004"
                            Return False
                        End If
                    End If

                    If EndChars <> "" Then
                        If Not ExtractedSerialNumber(i) = EndChars Then
                            ErrorCode = "0xE0008001"
                            Return False
                        End If
                    End If
                    i = i + 1

                    Return valid
                Else
                    ErrorCode = "0xE000A001"
                    Return False
                End If
            Else
                ' A name shorter than MinUserNameLength gives 0xE0009001. A name longer than
                ' MaxUserNameLength gives 0xE000A001 in the inner Else above.
                ErrorCode = "0xE0009001"
                Return False
            End If
        Catch EX As Exception
            ErrorCode = ("0xE00FFFFF")
            Return False
        End Try

    End Function
#End Region

End Module
