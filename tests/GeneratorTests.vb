Imports System.IO
Imports Microsoft.Win32
Imports Xunit

Public Class GeneratorTests
    Implements IDisposable

    ''' <summary>
    ''' The Generator's registry key; each test changes its "Key" value, and Dispose puts the old
    ''' value back.
    ''' </summary>
    Const KeyPath As String = "HKEY_LOCAL_MACHINE\Software\BririMex"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this holds the value from just before that
    ''' test, or Nothing when there is none.
    ''' </summary>
    Private ReadOnly keyBefore As Object = Registry.GetValue(KeyPath, "Key", Nothing)
    ''' <summary>
    ''' A fresh random temporary folder for each test, made the current directory so that
    ''' PublicKey.txt is written there.
    ''' </summary>
    Private ReadOnly workingDirectory As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' The random local part makes the address unique, so Mail can find this test's message in a
    ''' mail folder that other runs share.
    ''' </summary>
    Private ReadOnly address As String = Path.GetFileNameWithoutExtension(Path.GetRandomFileName()) & "@example.com"
    ' The default instance, as the License Request dialog reads it.
    Private generator As BririMex.frmMain

    Public Sub New()
        Environment.CurrentDirectory = workingDirectory
        ' Each test starts with a stored key that is no valid license, so the form opens
        ' unlicensed.
        Registry.SetValue(KeyPath, "Key", "garbage!")
        generator = BririMex.My.MyProject.Forms.frmMain
        generator.Show()
        ' Clearing the label lets an assertion on its text prove that a recheck wrote it again.
        generator.lblLicenseStatus.Text = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposed here, not left to a finalizer that Mono can't run after the tests.
        BririMex.My.MyProject.Forms.frmLicenseRequest.Dispose()
        generator.Close()
        ' When there was no value before, an empty string is stored rather than the value being
        ' deleted.
        Registry.SetValue(KeyPath, "Key", If(keyBefore, ""))
    End Sub

    ' Fills in the License Request dialog and presses "Request License" once for each address.
    Private Shared Function Request(ByVal ParamArray addresses() As String) As Action(Of Form)
        ' Returned as an Action(Of Form) so that Dialogs calls it with the modal dialog it finds
        ' open; the assignment narrows Form to frmLicenseRequest implicitly.
        Return Sub(dialog As Form)
                   Dim requestDialog As BririMex.frmLicenseRequest = dialog
                   For Each emailAddress As String In addresses
                       requestDialog.txtEmailAddress.Text = emailAddress
                       requestDialog.Button1.PerformClick()
                   Next
               End Sub
    End Function

    Private Function Mail() As String
        ' BRIRIMEX_MAIL names a Maildir and falls back to /tmp/bririmex-mail; delivered messages
        ' are read from its "new" subfolder.
        Dim maildir As String = If(Environment.GetEnvironmentVariable("BRIRIMEX_MAIL"), "/tmp/bririmex-mail")
        ' Single throws unless exactly one message mentions this test's address, so a missing or
        ' duplicated mail fails the test.
        Return Directory.GetFiles(Path.Combine(maildir, "new")).Select(AddressOf File.ReadAllText).Single(Function(text) text.Contains(address))
    End Function

    <Fact>
    Public Sub StartUp_WithoutKey_StoresAnEmptyOne_ShowsUnlicensed_WritesPublicKeyTxt()
        generator.Close()
        ' The Generator is closed first; asking My.Forms again then yields a new default instance
        ' whose startup runs with no "Key" value at all.
        Registry.LocalMachine.OpenSubKey("Software\BririMex", True).DeleteValue("Key")
        generator = BririMex.My.MyProject.Forms.frmMain
        generator.Show()

        Assert.Equal("", Registry.GetValue(KeyPath, "Key", Nothing))
        Assert.Equal("The Product BririMex Generator is not Licensed.", generator.lblLicenseStatus.Text)
        Assert.Equal(Color.Red, generator.lblLicenseStatus.ForeColor)
        Assert.False(generator.GroupBox1.Enabled)
        Assert.True(generator.Button1.Visible And generator.Button2.Visible)
        Assert.Equal(LibraryTests.PublicKeyOfThisMachine(), File.ReadAllText(Path.Combine(workingDirectory, "PublicKey.txt")))
    End Sub

    <Fact>
    Public Sub GenerateLicenseKey_Unlicensed_Yes_StoresTheKeyAndRechecks()
        ' Replies are used in order: Yes answers the question, and "typed key" is typed into the
        ' InputBox that follows.
        Dim messages As List(Of String) = New Dialogs(DialogResult.Yes, "typed key").Run(AddressOf generator.btnGenerate.PerformClick)

        Assert.Equal({"Question: Your license is not valid. Do you have a valid license?", "Information: The License Key is registered. You can start using the software."}, messages)
        Assert.Equal("typed key", Registry.GetValue(KeyPath, "Key", Nothing))
        ' The status stays unlicensed because "typed key" is no valid license; it was cleared in
        ' the constructor, so the recheck must have written it.
        Assert.Equal("The Product BririMex Generator is not Licensed.", generator.lblLicenseStatus.Text)
        Assert.Equal("", generator.txtLicenseKey.Text)
    End Sub

    <Fact>
    Public Sub GenerateLicenseKey_Unlicensed_NoThenYes_OpensTheLicenseRequest()
        Dim requestDialog As BririMex.frmLicenseRequest = Nothing
        ' No declines having a license, Yes accepts requesting one, and the Action captures the
        ' request dialog and closes it without sending anything.
        Dim messages As List(Of String) = New Dialogs(DialogResult.No, DialogResult.Yes, New Action(Of Form)(
            Sub(dialog As Form)
                requestDialog = dialog
                dialog.Close()
            End Sub)).Run(AddressOf generator.btnGenerate.PerformClick)

        Assert.Equal({"Question: Your license is not valid. Do you have a valid license?", "Question: Do you want to request for a new license?"}, messages)
        Assert.Equal(LibraryTests.PublicKeyOfThisMachine(), requestDialog.txtPublicKeyLocalMachine.Text)
        Assert.Equal("garbage!", Registry.GetValue(KeyPath, "Key", Nothing))
    End Sub

    <Fact>
    Public Sub GenerateLicenseKey_Ciphers_ReadTheLibrarysPublicKey_AndWriteWhatTheLibraryReads()
        Dim publicKey As String = LibraryTests.PublicKeyOfThisMachine()
        Dim serial As String = Nothing, text As String = Nothing
        ' With no replies queued, any message box the ciphers raise would be answered OK and
        ' recorded, so the empty list shows that none appeared.
        Dim messages As List(Of String) = New Dialogs().Run(
            Sub()
                serial = LibraryTests.Cipher(GetType(BririMex.frmMain), "Crypt1", "Decrypt", publicKey)
                ' A round trip across assemblies: the Generator's Crypt encrypts and the library's
                ' Crypt decrypts, both given the vector "licensee" by Cipher.
                text = LibraryTests.Cipher(GetType(BririMex.License), "Crypt", "Decrypt", LibraryTests.Cipher(GetType(BririMex.frmMain), "Crypt", "Encrypt", "not a licence key"))
            End Sub)

        Assert.Empty(messages)
        Assert.Equal(LibraryTests.Cipher(GetType(BririMex.License), "Crypt1", "Decrypt", publicKey), serial)
        Assert.Equal("not a licence key", text)
    End Sub

    <Fact>
    Public Sub ApplyNewLicense_StoresTheKeyAndRechecks()
        Dim messages As List(Of String) = New Dialogs("new key").Run(AddressOf generator.Button1.PerformClick)

        Assert.Equal({"Information: The License Key is registered. You can start using the software."}, messages)
        Assert.Equal("new key", Registry.GetValue(KeyPath, "Key", Nothing))
        Assert.Equal("The Product BririMex Generator is not Licensed.", generator.lblLicenseStatus.Text)
    End Sub

    <Fact>
    Public Sub RequestDemoLicense_ShowsTheServiceRefusal_MailsTheRequest_Closes()
        ' The request dialog is filled with this address and sent once; the test expects the
        ' service's refusal and then the notice that the request was sent.
        Dim messages As List(Of String) = New Dialogs(Request(address)).Run(AddressOf generator.Button2.PerformClick)

        Assert.Equal(2, messages.Count)
        Assert.StartsWith("Warning: No demo license is issued online for " & address, messages(0))
        Assert.StartsWith("Information: Your Demo license request is sent.", messages(1))
        Dim mailed As String = Mail()
        Assert.Contains("The Public Key : " & LibraryTests.PublicKeyOfThisMachine(), mailed)
        Assert.Contains("Email Address : " & address, mailed)
    End Sub

    <Fact>
    Public Sub RequestDemoLicense_ServiceAnswersErrorCode1_ShowsAnError()
        ' Sends the request with an empty public key, the case the test expects the service to
        ' answer with error code 1.
        generator.txtPublicKeyLocalMachine.Text = ""
        Dim messages As List(Of String) = New Dialogs(Request(address)).Run(AddressOf generator.Button2.PerformClick)

        Assert.StartsWith("Error: No public key came with the request for " & address, messages(0))
        Assert.Contains("Email Address : " & address, Mail())
    End Sub

    <Fact>
    Public Sub RequestDemoLicense_WithTheServiceDown_SaysSorry_StillMails()
        ' Stops the stub licensing service by its command line; the Finally block restarts it, so
        ' later tests find it running even if this one fails.
        Process.Start("pkill", "-f licensing_service.py").WaitForExit()
        Dim messages As List(Of String)
        Try
            messages = New Dialogs(Request(address)).Run(AddressOf generator.Button2.PerformClick)
        Finally
            Process.Start("bash", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/start-services.sh")).WaitForExit()
        End Try

        Assert.Equal(2, messages.Count)
        Assert.StartsWith("Error: Sorry!!! Online License request is not possible at the moment.", messages(0))
        Assert.StartsWith("Information: Your Demo license request is sent.", messages(1))
        Assert.Contains("Email Address : " & address, Mail())
    End Sub

    <Fact>
    Public Sub RequestLicense_RefusesAnEmptyAddressAndOneWithoutAtOrDot()
        Dim stillOpen As Boolean
        Dim messages As List(Of String) = New Dialogs(New Action(Of Form)(
            Sub(dialog As Form)
                ' Sends "", "a@b" (no dot) and "a.b" (no @) in turn; each is refused with an error
                ' box, and the dialog should still be open before it is closed here.
                Request("", "a@b", "a.b")(dialog)
                stillOpen = dialog.Visible
                dialog.Close()
            End Sub)).Run(AddressOf generator.Button2.PerformClick)

        Dim invalid As String = "Error: The Email Address is not seems to be valid. Please enter a valid Email address"
        Assert.Equal({"Error: The Email Address is empty. Please enter", invalid, invalid}, messages)
        Assert.True(stillOpen)
    End Sub
End Class
