Imports System.ComponentModel
Imports System
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
''' <summary>
''' Checks a license key against the C: volume serial and an optional expiry date. Setting
''' PrivateKey and LicenseKey before ValidateLicence is required. PublicKey and the parsed fields
''' are filled as side effects of that call.
''' </summary>
Public Class License

    Private localPrivateKey As String
    Private localPublicKey As String
    Private localLicenseKey As String
    Private localErrorMessage As String
    ''' <summary>
    ''' Taken from the fourth field of the decrypted key. It is left unchanged if parsing fails
    ''' before that field.
    ''' </summary>
    Private localLicenseOption As Integer
    Private localOptionDate As Date
    Private localLicenseExpiryDate As Date
    Private localLicenseExpiryCheck As Boolean

    ''' <summary>
    ''' Its ASCII bytes become Crypt's vector, so it needs 8 single-byte characters.
    ''' </summary>
    Public WriteOnly Property PrivateKey() As String

        Set(ByVal value As String)

            localPrivateKey = value

        End Set

    End Property

    Public ReadOnly Property PublicKey() As String

        Get
            Return localPublicKey
        End Get

    End Property

    ''' <summary>
    ''' Expected to be Crypt output of "ProgramID~ExpiryCheck~ExpiryDate~Option~CreateDate".
    ''' </summary>
    Public WriteOnly Property LicenseKey() As String

        Set(ByVal value As String)

            localLicenseKey = value

        End Set

    End Property

    Public ReadOnly Property ErrorMessage() As String

        Get
            Return localErrorMessage
        End Get

    End Property

    Public ReadOnly Property LicenseOption() As Integer

        Get
            Return localLicenseOption
        End Get

    End Property

    Public ReadOnly Property LicenseCreateDate() As DateTime

        Get
            Return localOptionDate
        End Get

    End Property


    Private ReadOnly Property LicenseExpiryCheck() As Boolean

        Get
            Return localLicenseExpiryCheck
        End Get

    End Property

    Private ReadOnly Property LicenseExpiryDate() As DateTime

        Get
            Return localLicenseExpiryDate
        End Get

    End Property

    ''' <summary>
    ''' Steps run in a fixed order: set the vector, build the public key, parse the key, then
    ''' compare. The first failing step sets ErrorMessage and returns False.
    ''' </summary>
    Public Function ValidateLicence() As Boolean

        Dim LicenseProcess As Crypt
        Dim Process As Crypt1
        Dim ParsedString() As String
        Dim VolumeInfo As String
        Dim ProgramID As String
        Dim LicenseExpiryDateText As String
        Dim LicenseExpiryCheckText As String
        Dim LicenseCreateDateText As String

        LicenseProcess = New Crypt
        Process = New Crypt1
        localErrorMessage = ""

        Try
            Dim ASCII As New System.Text.ASCIIEncoding
            ' A Nothing private key makes GetBytes throw, which is caught here.
            LicenseProcess.Vector = ASCII.GetBytes(localPrivateKey)

        Catch Ex As Exception
            localErrorMessage = "Error in Setting the Private Key - " + Ex.Message.ToString
            Return False
        End Try

        Try
            VolumeInfo = GetVolumeInfo("c:")
            ' PublicKey is set before the license is parsed, so it can be read even when
            ' validation fails.
            localPublicKey = Process.Encrypt(VolumeInfo)

        Catch Ex As Exception
            localErrorMessage = "Error in Getting the Public Key - " + Ex.Message.ToString
            Return False

        End Try

        Try
            ' A failed decrypt returns "", and Split gives a single empty element. ParsedString(1)
            ' then throws and ends in the parse-error branch.
            ParsedString = Split(LicenseProcess.Decrypt(localLicenseKey), "~")
            ProgramID = ParsedString(0)
            LicenseExpiryCheckText = ParsedString(1)
            ' CBool accepts text such as "True", "False" or a number, where zero means False.
            localLicenseExpiryCheck = CBool(LicenseExpiryCheckText)
            LicenseExpiryDateText = ParsedString(2)
            ' The first two, next two and last four characters are joined with slashes and parsed
            ' using en-CA rules. Text shorter than 8 characters throws here.
            Dim TheYear As String = LicenseExpiryDateText.Substring(0, 2) + "/" + LicenseExpiryDateText.Substring(2, 2) + "/" + LicenseExpiryDateText.Substring(4, 4)
            localLicenseExpiryDate = Date.Parse(TheYear, System.Globalization.CultureInfo.CreateSpecificCulture("en-CA"))
            ' The string is converted to Integer implicitly, so text that is not a number throws
            ' and is caught.
            localLicenseOption = ParsedString(3)
            LicenseCreateDateText = ParsedString(4)
            Dim CreateYear As String = LicenseCreateDateText.Substring(0, 2) + "/" + LicenseCreateDateText.Substring(2, 2) + "/" + LicenseCreateDateText.Substring(4, 4)
            localOptionDate = Date.Parse(CreateYear, System.Globalization.CultureInfo.CreateSpecificCulture("en-CA"))

        Catch Ex As Exception
            localErrorMessage = "Error in parsing the License Key - " + Ex.Message.ToString
            Return False

        End Try

        ' The program ID must equal the "XXXX-XXXX" serial text exactly. When the expiry flag is
        ' set, only dates earlier than today fail, so a key that expires today still passes.
        If ProgramID <> VolumeInfo Then

            localErrorMessage = "Invalid License Key"
            Return False

        ElseIf localLicenseExpiryCheck And localLicenseExpiryDate.Date < Now.Date Then

            localErrorMessage = "Invalid License Key"
            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Auto lets the runtime pick the ANSI or Unicode entry point.
    ''' </summary>
    Private Declare Auto Function GetVolumeInformation Lib "kernel32.dll" (ByVal RootPathName As String, _
            ByVal VolumeNameBuffer As StringBuilder, ByVal VolumeNameSize As UInt32, ByRef VolumeSerialNumber As UInt32, _
            ByRef MaximumComponentLength As UInt32, ByRef FileSystemFlags As UInt32, ByVal FileSystemNameBuffer As StringBuilder, _
            ByVal FileSystemNameSize As UInt32) As UInt32


    Private Function GetVolumeInfo(ByVal FolderPath As String) As String

        ' Get Volume Serial Number of a drive/folder
        Const MAX_PATH As Integer = 260
        Dim MaxFileNameLen As UInt32
        Dim RetVal As UInt32
        Dim VolLabel As String
        Dim FileSysName As String
        Dim VolumeLabel As StringBuilder
        Dim FileSystemName As StringBuilder
        Dim SerialNumber As UInt32
        Dim FileSysFlags As UInt32
        Dim hi As Integer
        Dim lo As Integer

        ' Root Path to FolderPath is to prevent error when UNC path is provided as Input.
        Dim RootPath As String = System.IO.Path.GetPathRoot(FolderPath)
        ' GetVolumeInformation needs a root ending in a backslash, so "c:" becomes "c:\".
        If Not RootPath.EndsWith("\") Then RootPath &= "\"

        ' Each buffer holds MAX_PATH plus one, which is 261 characters, and that capacity is
        ' passed as its size.
        VolumeLabel = New StringBuilder(MAX_PATH + 1)
        FileSystemName = New StringBuilder(MAX_PATH + 1)

        RetVal = GetVolumeInformation(RootPath, VolumeLabel, VolumeLabel.Capacity, SerialNumber, _
        MaxFileNameLen, FileSysFlags, FileSystemName, FileSystemName.Capacity)

        If RetVal = 0 Then
            ' A zero return means failure, and Err.LastDllError holds the Win32 code from that
            ' call.
            Throw New System.ComponentModel.Win32Exception(Err.LastDllError)
        End If

        FileSysName = FileSystemName.ToString
        VolLabel = VolumeLabel.ToString
        ' Splits the 32-bit serial into 16-bit halves. For example, &H12345678 gives hi &H1234 and
        ' lo &H5678.
        hi = SerialNumber \ 65536
        lo = SerialNumber - (hi * 65536L)

        ' Each half is shown as at least four hex digits, which gives "1234-5678" for the example
        ' above.
        Return Hex(hi).PadLeft(4, "0") + "-" + Hex(lo).PadLeft(4, "0")

    End Function

End Class
