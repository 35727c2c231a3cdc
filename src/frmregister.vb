Option Strict On
Option Explicit On 

Imports System.IO
Imports Microsoft.VisualBasic
Imports MagicLibrary.MagicFunctions
Imports System.Reflection
Imports System.Net
Imports Microsoft.Win32


''' <summary>
''' Collects a user's name and a numeric key, checks the key against the running assembly's major
''' version, then records the registration in three places: a registration file, a settings file and
''' a web post. The Register button is enabled only while the key has ten or more characters, which
''' the version check depends on because it reads the seventh character. The click handler folds the
''' results of WriteRegFile, the settings save and WebInsertReg into one flag. A failure marks the
''' user unregistered and re-enables the main form's register menu. Once the versions match, the
''' form closes after the attempt whether it succeeds, fails or throws.
''' </summary>
Public Class frmRegister

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click

    ' Fields are checked in order (key, first name, last name), and only the first failing one is
    ' reported and focused.
    If Not IsNumeric(txtKey.Text) Then
        MessageBox.Show("Key must be numeric.", "Invalid Key", MessageBoxButtons.OK, MessageBoxIcon.Information)
        txtKey.Focus()


    ElseIf txtFirstName.Text.Length = 0 Then
        MessageBox.Show("Please enter the First Name.", "Invalid First Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
        txtFirstName.Focus()

    ElseIf txtLastName.Text.Length = 0 Then
        MessageBox.Show("Please enter the Last Name.", "Invalid Last Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
        txtLastName.Focus()

    Else
        Dim curVer As Integer = Assembly.GetExecutingAssembly.GetName.Version.Major
        ' The character at index 6 is the key's major version, so the key "1234565000" gives 5,
        ' and only assembly major version 5 accepts it.
        Dim regVer As Integer = CInt(txtKey.Text.Substring(6, 1))

        If curVer > regVer Then
            MessageBox.Show("Key is no longer valid." & vbCrLf & vbCrLf & "Please contact TormeVel to obtain a new Key.", "Expired Key Value", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf curVer < regVer Then
            MessageBox.Show("Key is not valid for this version of Movie Mania." & vbCrLf & vbCrLf & "Please download and install the current version of Movie Mania.", "New Key Value", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            Me.Cursor = Cursors.WaitCursor

            cmdRegister.Enabled = False
            Try
                ' The flag starts True and is only ever cleared, so a single failed step is enough
                ' to report failure.
                Dim Registered As Boolean = True

                'Write site registration
                Dim Success As Boolean
                Dim usrName As String = (txtFirstName.Text.Trim(" "c) & " " & txtLastName.Text.Trim(" "c))
                ' Only the key result is tested for emptiness; when it is empty, the file,
                ' settings and web steps are all skipped.
                Dim usrKeyEncrypt As String = cryEncrypt(usrName, txtKey.Text)
                Dim usrNameEncrypt As String = cryEncrypt(txtKey.Text, "TormeVel")

                If usrKeyEncrypt.Length > 0 Then
                    ' A failed file write does not stop the settings save or the web post; it only
                    ' clears the flag.
                    Success = WriteRegFile(usrNameEncrypt, usrKeyEncrypt)
                    If Not Success Then Registered = False

                    'Save user name to settings file
                    Dim oSet As New Settings("RegUser.xml")
                    oSet.Name = usrName

                    'WebRegister
                    If Not WebInsertReg(usrName, txtKey.Text) Then Registered = False

                Else
                    Registered = False
                End If

                Me.Cursor = Cursors.Default

                If Registered = True Then
                    MessageBox.Show("Registration was successful.", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    bRegisteredUser = True
                    Movies.fMain.mnuRegister.Enabled = False
                    Movies.fMovies.Text = "Movies"

                Else
                    ' WebInsertReg may already have shown its own message, so on a web failure the
                    ' user sees two dialogs.
                    MessageBox.Show("Registration did NOT succeed." & vbCrLf & vbCrLf & "Please try again later.", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bRegisteredUser = False
                    Movies.fMain.mnuRegister.Enabled = True
                    Dim AxReg As String = GetAppPath() & "\AxInterop.InetObjects.dll"
                    If File.Exists(AxReg) Then File.Delete(AxReg)
                End If

            Catch
                ' An exception skips the cursor reset above, so it is restored here; Finally still
                ' closes the form.
                Me.Cursor = Cursors.Default
            Finally
                Me.Close()
            End Try
        End If
    End If
End Sub

Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    Me.Close()

End Sub


Private Function WebInsertReg(ByVal sName As String, ByVal sKey As String) As Boolean
    'Send name and key
    Dim objReq As WebRequest = Nothing
    Dim objResp As WebResponse = Nothing
    Try
        objReq = WebRequest.Create("http://www.nordevel.com/MMRegister.aspx")
        objReq.Method = "POST"
        Dim tw As New StreamWriter(objReq.GetRequestStream())
        ' The body is a single line, for example "Ann Lee:::1234565000".
        Dim sOut As String = sName & ":::" & sKey
        tw.WriteLine(sOut)
        tw.Close()

        objResp = objReq.GetResponse()
        Dim sr As New StreamReader(objResp.GetResponseStream())
        Dim sIn As String = sr.ReadLine()
        ' Only an exact first line of "Good" counts as success. An empty response reads as Nothing
        ' and falls through to Case Else.
        Select Case sIn
            Case "Good"
                Return True
            Case "NotRegistered"
                MessageBox.Show("Registration failed." & vbCrLf & vbCrLf & "Please try again.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Case "InvalidKey"
                MessageBox.Show("Name or Key is invalid." & vbCrLf & vbCrLf & "Please try again.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Case "Error"
                MessageBox.Show("An error ocurred." & vbCrLf & vbCrLf & "Please try again.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Case Else
                MessageBox.Show("Something prevented the registration." & vbCrLf & vbCrLf & "Please try again.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
        End Select


    Catch ex As Exception
        MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    Finally
        ' Release the request and response streams
        Try
            ' Closing is wrapped in its own Try so that an error here cannot replace the result
            ' already returned.
            If Not objReq Is Nothing Then objReq.GetRequestStream.Close()
            If Not objResp Is Nothing Then objResp.GetResponseStream.Close()
        Catch
        End Try
    End Try

End Function

Private Sub txtKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey.TextChanged
    ' Fewer than ten characters keeps Register disabled, which guarantees that index 6 exists when
    ' the key is read.
    If Me.txtKey.Text.Length < 10 Then
        Me.cmdRegister.Enabled = False
    Else
        Me.cmdRegister.Enabled = True
    End If
End Sub


End Class
