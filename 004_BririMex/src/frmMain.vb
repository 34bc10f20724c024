Option Compare Text

#Region "Class Information"
' Description: This Form Contains the Code for Generating the License Key on the Server Side.
' Comments: The Form Do Contain the Private Key for Encrypting the License Key.
'

#End Region

''' <summary>
''' Generates license keys on the vendor side, but first checks this generator's own license, which
''' is stored in the registry and validated through License in checkLicense. frmMain_Load and
''' btnGenerate_Click both call checkLicense, so the license is re-read on load and on every click.
''' An edition of 0 means demo mode, which forces an expiry date and locks the option fields. A
''' valid generate click decrypts the customer's public key with crpt1 to get the program id. It
''' then builds a "~"-separated record and encrypts it with crpt, using the entered 8-character
''' private key as the vector.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both instances live for the whole form, so the Vector set on crpt in one click stays set
    ''' until the next click replaces it.
    ''' </summary>
    Dim crpt As Crypt = New Crypt
    Dim crpt1 As Crypt1 = New Crypt1
    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim edition As Int32 = 0
        Dim expirydate As String, Res As Int32, programid As String
        Dim mydate As String
        Dim refdate As DateTime = Nothing
        Dim validity As Boolean
        Dim pubkeyLM As String = ""
        ' The license is checked again here rather than trusted from load, so a key changed since
        ' load takes effect at once.
        Call checkLicense(validity, edition, refdate, pubkeyLM)
        If validity = False Then
            Res = MessageBox.Show("Your license is not valid. Do you have a valid license?", _
            "BririMex", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Res = DialogResult.Yes Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\BririMex", "Key", InputBox("Please enter the License Key", "BririMex", ""))
                MessageBox.Show("The License Key is registered. You can start using the software.", "BririMex", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Re-running the load handler refreshes the status label, the buttons and the demo
                ' locks for the newly stored key.
                Call frmMain_Load(sender, e)
            Else
                Res = MessageBox.Show("Do you want to request for a new license?", _
                "BririMex", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Res = DialogResult.Yes Then
                    txtPublicKeyLocalMachine.Text = pubkeyLM
                    frmLicenseRequest.ShowDialog()
                End If
            End If
        Else
            ' Demo mode re-applies the same locks as the load handler, so the user cannot widen
            ' the license before generating.
            If edition = 0 Then
                chkLicenseExpiryDate.Checked = True
                dtLicenseExpiry.Value = refdate
                txtLicenseOption.Text = "0"
                GroupBox1.Enabled = False
                MessageBox.Show("You software is in demo Mode. You can generate license with validity till " & refdate.ToString("dd/MM/yyyy") & _
                " Please visit www.softwarevendor.example to place an order for Full version of the software", "BririMex", MessageBoxButtons.OK)
            Else
                GroupBox1.Enabled = True
            End If
            ' "~" separates the fields of the record encrypted below, and a private key containing
            ' it is rejected before any encryption.
            If InStr(txtPrivateKey.Text, "~") <> 0 Then
                MessageBox.Show("The Private key should not have ~ Character", "BririMex", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPrivateKey.Focus()
                Exit Sub
            End If

            ' Only an exact length of 8 is accepted, and the key's ASCII bytes become an 8-byte
            ' vector.
            If txtPrivateKey.Text.Length <> 8 Then
                MessageBox.Show("The Private key should be exactly 8 Characters in length", "BririMex", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPrivateKey.Focus()
                Exit Sub
            End If
            Try
                Dim encoding As New System.Text.ASCIIEncoding()
                crpt.Vector = encoding.GetBytes(txtPrivateKey.Text)
                programid = crpt1.Decrypt(txtPublicKey.Text)
                ' Gives ddMMyyyy with no separators; day 5 of month 3 yields "0503" followed by
                ' the four-digit year.
                expirydate = String.Format("{0:dd}", dtLicenseExpiry.Value) & String.Format("{0:MM}", dtLicenseExpiry.Value) & String.Format("{0:yyyy}", dtLicenseExpiry.Value)
                Dim mEdition As Int32 = 0
                Try
                    ' The text is converted implicitly, and any value that fails to convert, such
                    ' as an empty box, falls back to edition 0.
                    mEdition = txtLicenseOption.Text
                Catch ex As Exception
                    mEdition = 0
                End Try
                mydate = String.Format("{0:dd}", Now) & String.Format("{0:MM}", Now) & String.Format("{0:yyyy}", Now)
                ' The plaintext is programid~True|False~expiry~edition~creation date, and the
                ' expiry field is sent even when the checkbox is off.
                txtLicenseKey.Text = crpt.Encrypt(programid & "~" & chkLicenseExpiryDate.Checked.ToString & "~" & expirydate & "~" & mEdition.ToString & "~" & mydate)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "BririMex", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The date picker is editable only while an expiry date applies.
    ''' </summary>
    Private Sub chkLicenseExpiryDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLicenseExpiryDate.CheckedChanged
        If chkLicenseExpiryDate.Checked = True Then
            dtLicenseExpiry.Enabled = True
        Else
            dtLicenseExpiry.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Outputs go back through ByRef; when the license is invalid, edition and refdate keep the
    ''' caller's defaults, while the public key is returned in both cases.
    ''' </summary>
    Private Sub checkLicense(ByRef validity As Boolean, ByRef edition As Int32, ByRef refdate As DateTime, ByRef publickeyLocalMachine As String)
        ' Creating an empty value when it is missing means the read below always finds a string.
        If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\BririMex", "Key", Nothing) Is Nothing Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\BririMex", "Key", "")
        End If

        Dim licensekey As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\BririMex", "Key", "")
        Dim ls As New License
        ls.LicenseKey = licensekey
        ' A fixed key built into the form validates the generator's own license.
        ls.PrivateKey = "belviNor77"
        If ls.ValidateLicence = True Then
            validity = True
            edition = ls.LicenseOption
            refdate = ls.LicenseCreateDate
            publickeyLocalMachine = ls.PublicKey
        Else
            validity = False
            publickeyLocalMachine = ls.PublicKey
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pubkeyLM As String = ""
        Dim edition As Int32 = 0
        Dim refdate As DateTime = Nothing
        Dim validity As Boolean
        Call checkLicense(validity, edition, refdate, pubkeyLM)
        If validity = False Then
            lblLicenseStatus.Text = "The Product BririMex Generator is not Licensed."
            lblLicenseStatus.ForeColor = Color.Red
            GroupBox1.Enabled = False
            ' Button1 registers a key and Button2 opens the request form; unlicensed shows both,
            ' demo only Button1, full neither.
            Button2.Visible = True
            Button1.Visible = True
        Else
            If edition = 0 Then
                lblLicenseStatus.Text = "The Product BririMex Generator is in demo Mode. To buy the complete product please visit www.softwarevendor.example"
                lblLicenseStatus.ForeColor = Color.Blue
                chkLicenseExpiryDate.Checked = True
                dtLicenseExpiry.Value = refdate
                txtLicenseOption.Text = "0"
                GroupBox1.Enabled = False
                Button2.Visible = False
                Button1.Visible = True
            Else
                GroupBox1.Enabled = True
                lblLicenseStatus.Text = "The Product BririMex Generator is Licensed."
                lblLicenseStatus.ForeColor = Color.Green
                Button2.Visible = False
                Button1.Visible = False
            End If
        End If
        txtPublicKeyLocalMachine.Text = pubkeyLM
        Try

            ' The public key is written to PublicKey.txt in the current directory; any write
            ' failure is silently ignored.
            Dim sw As New IO.StreamWriter(System.Environment.CurrentDirectory & "\PublicKey.txt")
            sw.Write(txtPublicKeyLocalMachine.Text)
            sw.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stores whatever is typed, even an empty string, and then reloads so the stored key is
    ''' validated and the form updates.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\BririMex", "Key", InputBox("Please enter the License Key", "BririMex", ""))
        MessageBox.Show("The License Key is registered. You can start using the software.", "BririMex", MessageBoxButtons.OK, MessageBoxIcon.Information)
        frmMain_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the request form as a modal dialog, so this form waits until it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        frmLicenseRequest.ShowDialog()
    End Sub
End Class
