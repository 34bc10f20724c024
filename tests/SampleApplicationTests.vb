Imports System.IO
Imports System.Reflection
Imports Sample_Application
Imports Xunit

Public Class SampleApplicationTests
    ''' <summary>
    ''' A new random temporary folder for each test instance; the application finds license.lic in
    ''' the current directory, which the constructor points here.
    ''' </summary>
    Private ReadOnly workingDirectory As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly licenseFile As String = Path.Combine(workingDirectory, "license.lic")

    Public Sub New()
        Environment.CurrentDirectory = workingDirectory
    End Sub

    Private Function Start(ByVal app As frmMain) As List(Of String)
        ' Show runs inside Dialogs, so the startup message boxes are answered OK and recorded
        ' instead of blocking the test.
        Return New Dialogs().Run(AddressOf app.Show)
    End Function

    <Fact>
    Public Sub NoLicenseFile_WritesThePublicKeyAndEnds()
        Dim app As New frmMain
        Dim messages As List(Of String) = Start(app)

        Assert.Equal(LibraryTests.PublicKeyOfThisMachine(), File.ReadAllText(licenseFile))
        Assert.StartsWith("Error: There is no license File available", Assert.Single(messages))
        Assert.True(app.IsDisposed)
    End Sub

    <Fact>
    Public Sub InvalidLicenseKey_IsOverwrittenWithThePublicKey()
        ' An invalid license file is expected to be replaced with the machine's public key.
        File.WriteAllText(licenseFile, "garbage!")
        Using app As New frmMain
            Dim messages As List(Of String) = Start(app)

            Assert.Equal("The Product is not licensed.", app.Label1.Text)
            Assert.False(app.Button1.Enabled)
            Assert.Equal(LibraryTests.PublicKeyOfThisMachine(), File.ReadAllText(licenseFile))
            Assert.StartsWith("Error: The License key is not valid.", Assert.Single(messages))
        End Using
    End Sub

    <Fact>
    Public Sub UnwritableLicenseFile_NamesTheWriteError()
        ' A link to a folder that isn't there: reading says the file is missing, writing that it is a folder.
        Process.Start("ln", "-s gone/ """ & licenseFile & """").WaitForExit()
        ' The expected text comes from the runtime itself by writing through the same path, so the
        ' assertion matches whatever message this platform gives.
        Dim writeError As String = Assert.ThrowsAny(Of IOException)(Sub() Call New StreamWriter(licenseFile).Close()).Message
        Dim app As New frmMain

        Assert.Equal("Error: Error in writing the Public Key - " & writeError, Assert.Single(Start(app)))
        Assert.True(app.IsDisposed)
    End Sub

    <Fact>
    Public Sub PrivateKeyOtherThanEightCharactersWithoutTilde_StopsBeforeTheLicenseFile()
        For Each privateKey As String In {"license", "license~"}
            Dim app As New frmMain
            ' Sets the form's private PrivateKey before Show: "license" has seven characters and
            ' "license~" has eight including a tilde, and both should be refused before
            ' license.lic is written.
            GetType(frmMain).GetField("PrivateKey", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(app, privateKey)

            Assert.StartsWith("Error: The Private Key for the software is empty or less than 8 Characters or containing ~ Character.", Assert.Single(Start(app)))
            Assert.True(app.IsDisposed)
            Assert.False(File.Exists(licenseFile))
        Next
    End Sub
End Class
