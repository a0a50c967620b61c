''' <summary>
''' A registration dialog that collects a user name, edition, registration code and contact details,
''' and checks each field before handing the code to one of four validators chosen by EngineNumber.
''' On load it reads any stored registration and shows its values in locked fields. Editing the code
''' unlocks every field again. On success the click handler copies the fields into shared
''' module-level values, writes them to storage, reloads them and ends the trial. It then either
''' restarts the application or closes with OK, depending on whether the registration email was
''' sent.
''' </summary>
Public Class frmRegister
    ''' <summary>
    ''' Messages are read from this array by fixed index, so every index used below must exist
    ''' before the click handler runs.
    ''' </summary>
    Public strLanguage_Register() As String
    ''' <summary>
    ''' Set by LoadUserInfoFromRegistry during Load; when True, a new registration must first be
    ''' confirmed as an overwrite.
    ''' </summary>
    Private hasLoadedSuccessfully As Boolean

    ''' <summary>
    ''' These flags only prefix labels with "*" at load time, except for the name, code, email and
    ''' country flags, which also gate checks in the click handler. City, street address and zip
    ''' code are checked whatever their flags say.
    ''' </summary>
    Private UsernameMandatory As Boolean = True
    Private ProgramEditionMandatory As Boolean = True
    Private RegistrationCodeMandatory As Boolean = True
    Private EmailMandatory As Boolean = True
    Private CountryMandatory As Boolean = True
    Private CityMandatory As Boolean = True
    Private StreetAddressMandatory As Boolean = True
    Private ZipCodeMandatory As Boolean = True
    ''' <summary>
    ''' When True, one valid phone number is enough and both phone labels get a "-" prefix. When
    ''' False, both numbers are checked, whatever LandlineNumberMandatory and MobileNumberMandatory
    ''' hold, because those two only add "*".
    ''' </summary>
    Private EitherTeleOrMobile As Boolean = True
    Private LandlineNumberMandatory As Boolean = False
    Private MobileNumberMandatory As Boolean = False

    ''' <summary>
    ''' The literal "null" means no earlier registration; these keep the name and code loaded before
    ''' re-registration and are passed to SendRegistrationEmail.
    ''' </summary>
    Private PreviousAccname As String = "null"
    Private PreviousSerialNumber As String = "null"

    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Register_Language(Me)
        Call frmSkin(Me, True, Nothing)
        If EditionsNames.Length > 0 Then
            cbEdition.Enabled = True
            cbEdition.Items.AddRange(EditionsNames)
            ' Selecting an item raises cbEdition_SelectedIndexChanged, so EditionNum becomes 0
            ' here, before the stored value is loaded.
            cbEdition.SelectedItem = cbEdition.Items(0)
        Else
            cbEdition.Enabled = False
        End If

        Call LoadUserInfoFromRegistry(hasLoadedSuccessfully)
        If hasLoadedSuccessfully Then
            PreviousAccname = UserName
            PreviousSerialNumber = SerialNumber

            lblAlreadyRegistered.Visible = True
            ' Re-selects the edition using EditionNum as it stands after loading the stored info.
            cbEdition.SelectedItem = cbEdition.Items(EditionNum)

            ' This line must run before the locking lines below, because setting Text raises
            ' txtRegCode_TextChanged, which re-enables every field and the button.
            If SerialNumber.ToLower <> "null" Then txtRegCode.Text = SerialNumber
            ' In a single-line If, the statements after the colon also run only when the condition
            ' holds, so a field is locked only when a stored value was shown. The "null" test
            ' ignores case.
            If UserName.ToLower <> "null" AndAlso UserName <> "" Then txtAccName.Text = UserName : txtAccName.Enabled = False
            If UserEmail.ToLower <> "null" Then txtEmail.Text = UserEmail : txtEmail.Enabled = False
            If UserCountry.ToLower <> "null" Then txtCountry.Text = UserCountry : txtCountry.Enabled = False
            If UserCity.ToLower <> "null" Then txtCity.Text = UserCity : txtCity.Enabled = False
            If UserStreetAddress.ToLower <> "null" Then txtStreetAddress.Text = UserStreetAddress : txtStreetAddress.Enabled = False
            If UserZipCode.ToLower <> "null" Then txtZipCode.Text = UserZipCode : txtZipCode.Enabled = False
            If UserLandlineNumber.ToLower <> "null" Then txtLandline.Text = UserLandlineNumber : txtLandline.Enabled = False
            If UserMobileNumber.ToLower <> "null" Then txtMobile.Text = UserMobileNumber : txtMobile.Enabled = False
            btnRegister.Enabled = False
        End If

        ' A label can carry both prefixes: with EitherTeleOrMobile and LandlineNumberMandatory
        ' both True, the landline label reads "*-" followed by its text.
        If UsernameMandatory Then lblAccName.Text = "*" & lblAccName.Text
        If ProgramEditionMandatory Then lblEdition.Text = "*" & lblEdition.Text
        If RegistrationCodeMandatory Then lblRegCode.Text = "*" & lblRegCode.Text
        If EmailMandatory Then lblEmail.Text = "*" & lblEmail.Text
        If CountryMandatory Then lblCountry.Text = "*" & lblCountry.Text
        If CityMandatory Then lblCity.Text = "*" & lblCity.Text
        If StreetAddressMandatory Then lblStreetAddress.Text = "*" & lblStreetAddress.Text
        If ZipCodeMandatory Then lblZipCode.Text = "*" & lblZipCode.Text
        If EitherTeleOrMobile Then
            lblLandline.Text = "-" & lblLandline.Text
            lblMobile.Text = "-" & lblMobile.Text
        End If
        If LandlineNumberMandatory Then
            lblLandline.Text = "*" & lblLandline.Text
        End If
        If MobileNumberMandatory Then
            lblMobile.Text = "*" & lblMobile.Text
        End If

        txtAccName.Focus()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' The form stays disabled while checking; every exit path re-enables it and focuses the
        ' field at fault.
        Me.Enabled = False

        If UsernameMandatory Then
            ' IsNumeric rejects a name such as "12345" but accepts "user1". A limit of -1 switches
            ' that length check off. With MinUserNameLength 5, the name "abc" (length 3) shows
            ' message 9, then "5", then message 15.
            If txtAccName.Text = "" Or IsNumeric(txtAccName.Text) Then
                'acc name can't be numeric
                MsgBox(strLanguage_Register(5), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtAccName.Focus()
                Exit Sub
            ElseIf txtAccName.Text.Length < MinUserNameLength AndAlso MinUserNameLength <> -1 Then
                'acc name is too short (unless MinUserNameLength is -1)
                MsgBox(strLanguage_Register(9) & MinUserNameLength & strLanguage_Register(15), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtAccName.Focus()
                Exit Sub
            ElseIf txtAccName.Text.Length > MaxUserNameLength AndAlso MaxUserNameLength <> -1 Then
                ' acc name too long (unless MaxUserNameLength is -1)
                MsgBox(strLanguage_Register(16) & MaxUserNameLength & strLanguage_Register(15), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtAccName.Focus()
                Exit Sub
            End If
        End If

        If RegistrationCodeMandatory Then
            If txtRegCode.Text = "" Then
                'reg code empty
                MsgBox(strLanguage_Register(6), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtRegCode.Focus()
                Exit Sub
            End If
        End If

        If EmailMandatory Then
            If txtEmail.Text = "" Then
                'email empty
                MsgBox(strLanguage_Register(24), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtEmail.Focus()
                Exit Sub
            ElseIf Not txtEmail.Text.Contains("@") OrElse Not txtEmail.Text.Contains(".") Then
                'invalid email
                MsgBox(strLanguage_Register(25), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtEmail.Focus()
                Exit Sub
            End If
        End If

        If CountryMandatory Then
            If txtCountry.Text = "" OrElse IsNumeric(txtCountry.Text) Then
                'country empty
                MsgBox(strLanguage_Register(26), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtCountry.Focus()
                Exit Sub
            End If
        End If

        ' These three checks run unconditionally, unlike the flag-gated ones above.
        If txtCity.Text = "" Then
            'city empty
            MsgBox(strLanguage_Register(21), MsgBoxStyle.Exclamation)
            Me.Enabled = True
            txtCity.Focus()
            Exit Sub
        End If

        If txtStreetAddress.Text = "" Then
            'street address empty
            MsgBox(strLanguage_Register(22), MsgBoxStyle.Exclamation)
            Me.Enabled = True
            txtStreetAddress.Focus()
            Exit Sub
        End If

        If txtZipCode.Text = "" Then
            'zip code empty
            MsgBox(strLanguage_Register(23), MsgBoxStyle.Exclamation)
            Me.Enabled = True
            txtZipCode.Focus()
            Exit Sub
        End If

        If EitherTeleOrMobile Then
            ' A number counts as valid when it has at least 10 characters and IsNumeric accepts
            ' it. Landline "123" with mobile "0123456789" passes, because the mobile is valid.
            If (txtLandline.Text.Length < 10 OrElse Not IsNumeric(txtLandline.Text)) AndAlso (txtMobile.Text.Length < 10 OrElse Not IsNumeric(txtMobile.Text)) Then
                'neither landline nor mobile are valid
                MsgBox(strLanguage_Register(27), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtLandline.Focus()
                Exit Sub
            End If
        End If
        ' With both numbers required, the landline is checked first and its message wins when both
        ' are bad.
        If Not EitherTeleOrMobile Then
            'landline & mobile number both mandatory
            If txtLandline.Text.Length < 10 OrElse Not IsNumeric(txtLandline.Text) Then
                'landline invalid
                MsgBox(strLanguage_Register(28), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtLandline.Focus()
                Exit Sub
            End If
        End If
        If Not EitherTeleOrMobile Then
            If txtMobile.Text.Length < 10 OrElse Not IsNumeric(txtMobile.Text) Then
                'mobile invalid
                MsgBox(strLanguage_Register(29), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtMobile.Focus()
                Exit Sub
            End If
        End If

        Dim Status As Boolean
        ' Engine 3 gets the name limits and character settings. Engines 0 to 2 need a name of at
        ' least 8 characters, and any other EngineNumber stops with message 13.
        ' RegistrationErrorCode becomes the title of the failure box.
        If EngineNumber = 3 Then
            Status = Engine3Validator(txtRegCode.Text, RegistrationErrorCode, txtAccName.Text, MinUserNameLength, MaxUserNameLength, UserNameLengthToHex, EditionNum, -1, HasExpirationDate, HasEditionNum, EditionNumMultiplicator, IniChars, MidChars, EndChars)
        ElseIf EngineNumber = 2 Then
            If txtAccName.Text.Length >= 8 Then
                Status = Engine2Validator(txtAccName.Text, txtRegCode.Text, RegistrationErrorCode)
            Else
                'engine 2 can't handle short acc names
                MsgBox(strLanguage_Register(12), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtAccName.Focus()
                Exit Sub
            End If
        ElseIf EngineNumber = 1 Then
            If txtAccName.Text.Length >= 8 Then
                Status = Engine1Validator(txtAccName.Text, txtRegCode.Text, RegistrationErrorCode)
            Else
                'engine 1 can't handle short acc names
                MsgBox(strLanguage_Register(12), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtAccName.Focus()
                Exit Sub
            End If
        ElseIf EngineNumber = 0 Then
            If txtAccName.Text.Length >= 8 Then
                Status = Engine0Validator(txtAccName.Text, txtRegCode.Text, RegistrationErrorCode)
            Else
                'engine 0 can't handle short acc names
                MsgBox(strLanguage_Register(12), MsgBoxStyle.Exclamation)
                Me.Enabled = True
                txtAccName.Focus()
                Exit Sub
            End If
        Else
            'invalid engine number
            MsgBox(strLanguage_Register(13), MsgBoxStyle.Critical)
            Me.Enabled = True
            Exit Sub
        End If

        ' And does not short-circuit, so isKeyBlacklisted runs even when Status is False.
        If Status And Not isKeyBlacklisted() Then


            If hasLoadedSuccessfully Then
                ' Only Yes proceeds; No, Cancel or closing the box re-enables the form and keeps
                ' the old registration.
                Dim RegPromptResult As MsgBoxResult = MsgBox(strLanguage_Register(34) & vbNewLine & strLanguage_Register(35), MsgBoxStyle.YesNoCancel)
                If RegPromptResult <> MsgBoxResult.Yes Then Me.Enabled = True : Exit Sub
            End If

            UserName = txtAccName.Text
            Licensee = txtAccName.Text
            SerialNumber = txtRegCode.Text

            UserEmail = txtEmail.Text
            UserCountry = txtCountry.Text
            UserCity = txtCity.Text
            UserStreetAddress = txtStreetAddress.Text
            UserZipCode = txtZipCode.Text
            UserLandlineNumber = txtLandline.Text
            UserMobileNumber = txtMobile.Text

            ' The code is split on "-". The date group sits at index 2, or at index 3 when
            ' IniChars is non-empty, so the code needs at least that many groups. For
            ' "AAA-BBB-CCC-DDD", IniChars "" picks "CCC" and a non-empty IniChars picks "DDD".
            Dim strSerialNumber() As String
            Dim lengthOfDate As Integer = 2
            strSerialNumber = txtRegCode.Text.Split("-"c)

            If IniChars <> "" Then lengthOfDate += 1
            ExpirationDateOfRegistrySN = LoadHexDate(strSerialNumber(lengthOfDate), "dd.MM.yyyy", "{0:D2}.{1:D2}.{2:D2}")

            ' Stored values are written, then read back into the module values; the dummy flag
            ' leaves hasLoadedSuccessfully unchanged.
            WriteUserInfoToRegistryAndToHDD()

            Dim HasLoadedSuccessfullydummy As Boolean = False
            LoadUserInfoFromRegistry(HasLoadedSuccessfullydummy)
            MainForm.TRIAL = False
            MainForm.Enabled = True
            Me.TopMost = False
            Dim sendRegistrationEmailSuccessully As Boolean
            ' Passes the name and code from before this registration, which are "null" when none
            ' had loaded.
            SendRegistrationEmail("", PreviousAccname, PreviousSerialNumber, sendRegistrationEmailSuccessully)
            MsgBox(strLanguage_Register(7), MsgBoxStyle.Information)
            Me.Enabled = True
            ' A sent email leads to a restart; otherwise the dialog closes with OK so the caller
            ' can carry on.
            If sendRegistrationEmailSuccessully Then
                RestartApplication("none")
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            ' Message 8 plus message 14 is shown, with the validator's error code as the box
            ' title. Focus returns to the code for a retry.
            MsgBox(strLanguage_Register(8) & vbNewLine & strLanguage_Register(14), MsgBoxStyle.Exclamation, RegistrationErrorCode)
            Me.Enabled = True
            txtRegCode.Focus()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel must be confirmed; answering No leaves the dialog open with its fields intact.
        Dim res As MsgBoxResult = MsgBox(strLanguage_Register(17), MsgBoxStyle.YesNo)
        If res = MsgBoxResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub cbEdition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEdition.SelectedIndexChanged
        ' EditionNum follows the combo box index and is passed to engine 3 and used by Load.
        EditionNum = cbEdition.SelectedIndex
    End Sub

    Private Sub txtRegCode_TextChanged(sender As Object, e As EventArgs) Handles txtRegCode.TextChanged
        ' Any edit to the code, including the one Load makes, unlocks every field and the Register
        ' button, so the user can re-enter details for a new code.
        btnRegister.Enabled = True
        txtAccName.Enabled = True
        txtEmail.Enabled = True
        txtCountry.Enabled = True
        txtCity.Enabled = True
        txtStreetAddress.Enabled = True
        txtZipCode.Enabled = True
        txtLandline.Enabled = True
        txtMobile.Enabled = True
    End Sub
End Class
