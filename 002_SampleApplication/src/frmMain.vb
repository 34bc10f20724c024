' Gates the form's buttons on a license file in the current directory: a fixed private key is
' checked for shape, then it and the file's text go to a BririMex.License object whose
' LicenseOption picks the enabled features. When validation fails or the file can't be read, the
' machine's public key is written to that path so a license can be requested. Option Compare Text
' makes the string tests and InStr below case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports System.IO

Public Class frmMain
    Dim PrivateKey As String = "licensee"
    Dim LicenseFilePath As String
    Dim lic As New BririMex.License

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sr As StreamReader
        Dim licKey As String
        ' Or does not short-circuit, so all three tests run; any failure disposes the form before
        ' the license file is touched.
        If PrivateKey = "" Or PrivateKey.Length <> 8 Or InStr(PrivateKey, "~") <> 0 Then
            MessageBox.Show("The Private Key for the software is empty or less than 8 Characters or containing ~ Character." & vbCrLf & vbCrLf & "Open the source code of the application in Visual Studio IDE and correct it and re-run the Demo application", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Dispose(True)
            Exit Sub
        End If
        Try
            ' Relative to the process's current directory, so the file used depends on how the app
            ' was started.
            LicenseFilePath = Environment.CurrentDirectory + "\license.lic"
            sr = New StreamReader(LicenseFilePath)
            licKey = sr.ReadToEnd()
            sr.Close()
            ' Errors from here on go to the inner handler, so the outer Catch only sees failures
            ' opening or reading the file.
            Try
                lic.LicenseKey = licKey
                lic.PrivateKey = PrivateKey
                If lic.ValidateLicence = True Then
                    ' Tiers are cumulative: option 3 matches Is >= 2 and enables all three
                    ' buttons, while 0 or any negative value enables only Button1.
                    Select Case lic.LicenseOption
                        Case Is <= 0
                            Label1.Text = "The Product is in Demo mode"
                            Button1.Enabled = True
                        Case 1
                            Label1.Text = "The Product is enabled with Standard feature"
                            Button1.Enabled = True
                            Button2.Enabled = True
                        Case Is >= 2
                            Label1.Text = "The Product is enabled with Advanced feature"
                            Button1.Enabled = True
                            Button2.Enabled = True
                            Button3.Enabled = True
                    End Select
                Else
                    Label1.Text = "The Product is not licensed."
                    ' Overwrites the rejected license text with the public key; the form stays
                    ' open.
                    Dim sw As New StreamWriter(LicenseFilePath)
                    sw.Write(lic.PublicKey)
                    sw.Close()
                    MessageBox.Show("The License key is not valid." & vbCrLf & vbCrLf & "The Public Key of this machine is saved in the file " + LicenseFilePath + vbCrLf + vbCrLf + " Send this file to your Software Service Provider to get the License Key." & vbCrLf & vbCrLf & "Save the License Key given by your Software Vendor as " + LicenseFilePath + " This file will be already existing in your machine. Please overwrite the file with the License Key given by your Software Vendor", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            ' Validates an empty key only so PublicKey is read after ValidateLicence, as in the
            ' invalid branch; the result is ignored.
            Try
                lic.LicenseKey = ""
                lic.PrivateKey = PrivateKey
                lic.ValidateLicence()
                Dim sw As New StreamWriter(LicenseFilePath)
                sw.Write(lic.PublicKey)
                sw.Close()
                MessageBox.Show("There is no license File available" & vbCrLf & vbCrLf & "The Public Key of this machine is saved in the file " + LicenseFilePath + vbCrLf + vbCrLf + " Send this file to your Software Service Provider to get the License Key." & vbCrLf & vbCrLf & "Save the License Key given by your Software Vendor as " + LicenseFilePath + " This file will be already existing in your machine. Please overwrite the file with the License Key given by your Software Vendor", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex1 As Exception
                MessageBox.Show("Error in writing the Public Key - " + ex1.Message.ToString(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Runs whether or not the write succeeded, so an unreadable file always closes the
            ' form.
            Me.Dispose(True)
            Exit Sub
        End Try
    End Sub
End Class
