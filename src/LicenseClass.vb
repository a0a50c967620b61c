''' <summary>
''' Holds one license record parsed from a semicolon-separated line, with each of its 23 fields kept
''' as a string. LoadLicenseToClass makes a new instance for each input line, fills it through
''' ReadLicense, and appends it to the shared Licenses collection in input order.
''' </summary>
Public Class LicenseClass
    Public Blacklisted As String
    Public ReasonOfBL As String
    Public ActivationSoFar As String
    Public ActivationCapacity As String
    Public JoinDate As String
    Public PaymentMethod As String
    Public AccName As String
    Public Pass As String
    Public Email As String
    Public Country As String
    Public City As String
    Public StreetAddress As String
    Public ZipCode As String
    Public LandlineNum As String
    Public MobileNum As String
    Public Edition As String
    Public EditionName As String
    Public ComputerName As String
    Public OSName As String
    Public OSVersion As String
    Public Language As String
    Public IsUpgradeOfPreviousVersion As String
    Public Other As String

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Fields are positional: index 0 goes to Blacklisted and index 22 to Other. For example, "1;x"
    ''' sets Blacklisted to "1" and ReasonOfBL to "x", and leaves the rest as Nothing.
    ''' </summary>
    Public Sub ReadLicense(ByVal LineData As String)
        ' A failing statement, such as an index past the end of a short line, is skipped and
        ' parsing moves on to the next line, so it does not throw.
        On Error Resume Next
        Dim Data As String = LineData
        Dim Spt() As String = Data.Split(";"c)
        Blacklisted = Spt(0)
        ReasonOfBL = Spt(1)
        ActivationSoFar = Spt(2)
        ActivationCapacity = Spt(3)
        JoinDate = Spt(4)
        PaymentMethod = Spt(5)
        AccName = Spt(6)
        ' Only the eighth field goes through DecypherToText with CypherEncryptionNum; the others
        ' are stored as read.
        Pass = DecypherToText(Spt(7), CypherEncryptionNum)
        Email = Spt(8)
        Country = Spt(9)
        City = Spt(10)
        StreetAddress = Spt(11)
        ZipCode = Spt(12)
        LandlineNum = Spt(13)
        MobileNum = Spt(14)
        Edition = Spt(15)
        EditionName = Spt(16)
        ComputerName = Spt(17)
        OSName = Spt(18)
        OSVersion = Spt(19)
        Language = Spt(20)
        IsUpgradeOfPreviousVersion = Spt(21)
        Other = Spt(22)
    End Sub
    ''' <summary>
    ''' An empty array adds nothing. Nothing is cleared, so repeated calls append to Licenses.
    ''' </summary>
    Public Shared Sub LoadLicenseToClass(ByVal strLicense() As String)
        Dim Elcls As LicenseClass
        For i As Integer = 0 To strLicense.Length - 1 Step 1
            Elcls = New LicenseClass
            Elcls.ReadLicense(strLicense(i))
            Licenses.Add(Elcls)
        Next
    End Sub
End Class
