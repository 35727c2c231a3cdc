''' <summary>
''' Help > Register. The registration server can't be reached from here, so a key that passes the
''' form's checks ends in the program's own refusal.
''' </summary>
Public Class RegisterTests
    Public Sub New()
        ' The catalogue is not emptied here, since these tests use only the registration form and
        ' settings.
        TestApp.Start()
    End Sub

    ''' <summary>
    ''' Opens Help &gt; Register through UiBegin, because the form is modal, and fills the key and
    ''' both names.
    ''' </summary>
    Private Shared Function OpenRegister(ByVal key As String, ByVal first As String, ByVal last As String) As Movies.frmRegister
        UiBegin(Sub() fMain.mnuRegister.PerformClick())
        Dim f As Movies.frmRegister = WaitForForm(Of Movies.frmRegister)()
        Ui(Sub()
               f.txtKey.Text = key
               f.txtFirstName.Text = first
               f.txtLastName.Text = last
           End Sub)
        Return f
    End Function

    <Fact>
    Public Sub RegisterWantsTenNumericCharactersAndBothNames()
        Dim f As Movies.frmRegister = OpenRegister("123456789", "", "")
        ' A 9-character key keeps the Register button disabled; 10 characters enable it, even when
        ' one of them is not a digit.
        Assert.False(Ui(Function() f.cmdRegister.Enabled))
        Ui(Sub() f.txtKey.Text = "12345678X9")
        Assert.True(Ui(Function() f.cmdRegister.Enabled))
        UiBegin(Sub() Click(f.cmdRegister))
        ' The numeric check comes before the name checks, and the names are then asked for in
        ' order: first, then last.
        Assert.Equal("Key must be numeric.", Answer())
        Ui(Sub() f.txtKey.Text = "1234561890")
        UiBegin(Sub() Click(f.cmdRegister))
        Assert.Equal("Please enter the First Name.", Answer())
        Ui(Sub() f.txtFirstName.Text = "Ada")
        UiBegin(Sub() Click(f.cmdRegister))
        Assert.Equal("Please enter the Last Name.", Answer())
        CloseForm(f)
    End Sub

    <Fact>
    Public Sub KeyForAnotherMajorVersionIsRefused()
        ' The three keys in these tests differ only in their seventh digit. 0 and 2 are refused
        ' here with different messages, while 1 passes the form's checks.
        Dim f As Movies.frmRegister = OpenRegister("1234560890", "Ada", "Lovelace")
        UiBegin(Sub() Click(f.cmdRegister))
        Assert.StartsWith("Key is no longer valid.", Answer())
        Ui(Sub() f.txtKey.Text = "1234562890")
        UiBegin(Sub() Click(f.cmdRegister))
        Assert.StartsWith("Key is not valid for this version", Answer())
        CloseForm(f)
    End Sub

    <Fact>
    Public Sub MatchingKeyIsRefusedWhenTheServerCannotBeReachedAndStaysATrial()
        Dim f As Movies.frmRegister = OpenRegister("1234561890", "Ada", "Lovelace")
        UiBegin(Sub() Click(f.cmdRegister))
        ' The first message box is dismissed without reading it; the second one carries the
        ' refusal.
        Answer()
        Assert.StartsWith("Registration did NOT succeed.", Answer())
        WaitClosed(Of Movies.frmRegister)()
        ' No registration file is written, but the name typed in is still stored in RegUser.xml.
        Assert.False(File.Exists(Path.Combine(Folder, MyRegFile)))
        Assert.Equal("Ada Lovelace", New Movies.Settings("RegUser.xml").Name)
        Assert.True(Ui(Function() fMain.mnuRegister.Enabled))
        ' What the next start checks.
        Ui(Sub() CallPrivate(GetType(Movies.Global), "CheckRegistration"))
        Assert.False(bRegisteredUser)
    End Sub
End Class
