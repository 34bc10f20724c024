Imports System.Reflection
Imports BririMex
Imports Xunit

Public Class LibraryTests
    Friend Shared Function PublicKeyOfThisMachine() As String
        ' With both keys empty, validation fails but still computes PublicKey. Setting PrivateKey,
        ' even to "", matters: left unset, validation stops before PublicKey is computed.
        Dim lic As New License
        lic.PrivateKey = ""
        lic.LicenseKey = ""
        lic.ValidateLicence()
        Return lic.PublicKey
    End Function

    ' Runs Crypt or Crypt1 of the library or of the Generator (the assembly of part); Crypt gets
    ' the private key "licensee" as its Vector, as License and btnGenerate set it.
    Friend Shared Function Cipher(ByVal part As Type, ByVal name As String, ByVal method As String, ByVal message As String) As String
        Dim all As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        ' The class is looked up by name in the assembly that holds part, so same-named Crypt
        ' classes in the Generator and the library can be compared.
        Dim type As Type = part.Assembly.GetType("BririMex." & name)
        Dim instance As Object = Activator.CreateInstance(type)
        ' Only Crypt is given a Vector; Crypt1 is used without one.
        If name = "Crypt" Then type.GetField("Vector", all).SetValue(instance, Text.Encoding.ASCII.GetBytes("licensee"))
        Return type.GetMethod(method, all).Invoke(instance, {message})
    End Function

    <Fact>
    Public Sub PublicKey_IsTheVolumeSerialOfTheRoot_SameEachTime()
        ' Prints the low 32 bits of the root file system's f_fsid as eight uppercase hex digits;
        ' for example, 0x1A2B3C4D gives "1A2B3C4D".
        Dim statvfs As New ProcessStartInfo("python3", "-c ""import os; print('%08X' % (os.statvfs('/').f_fsid & 0xFFFFFFFF))""")
        statvfs.RedirectStandardOutput = True
        statvfs.UseShellExecute = False
        Dim serial As String = Process.Start(statvfs).StandardOutput.ReadToEnd().Trim()

        Dim key As String = PublicKeyOfThisMachine()

        Assert.Equal(24, key.Length)
        Assert.Equal(key, PublicKeyOfThisMachine())
        ' The key is the serial, "hhhh-llll", in the library's own Crypt1 format.
        Assert.Equal(serial.Substring(0, 4) & "-" & serial.Substring(4), Cipher(GetType(License), "Crypt1", "Decrypt", key))
    End Sub

    <Fact>
    Public Sub ValidateLicence_RefusesEmptyGarbageAndWrongPrivateKey()
        ' Pairs of private key and license key: an empty license key, text that is not Base64, and
        ' Base64 text checked with a different private key.
        For Each input As String() In {New String() {"licensee", ""}, New String() {"licensee", "garbage!"}, New String() {"belviNor77", "Zm9yIGFub3RoZXIga2V5IQ=="}}
            Dim lic As New License
            lic.PrivateKey = input(0)
            lic.LicenseKey = input(1)
            Assert.False(lic.ValidateLicence())
            Assert.StartsWith("Error in parsing the License Key - ", lic.ErrorMessage)
            Assert.Equal(0, lic.LicenseOption)
            ' A failed validation must also leave the option at zero and the creation date at its
            ' minimum.
            Assert.Equal(Date.MinValue, lic.LicenseCreateDate)
            Assert.Equal(PublicKeyOfThisMachine(), lic.PublicKey)
        Next
    End Sub

    <Fact>
    Public Sub ValidateLicence_WithoutPrivateKey_StopsBeforeThePublicKey()
        Dim lic As New License
        lic.LicenseKey = "garbage!"
        Assert.False(lic.ValidateLicence())
        Assert.StartsWith("Error in Setting the Private Key - ", lic.ErrorMessage)
        Assert.Null(lic.PublicKey)
    End Sub
End Class
