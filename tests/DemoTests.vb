Imports BririMex_Demo
Imports Xunit

Public Class DemoTests
    <Fact>
    Public Sub Step1Button_ShowsThisMachinesPublicKey()
        Using demo As New frm_Main
            demo.Show()
            ' Button2 is the step-1 button; the test expects it to fill txtPublicKey with exactly
            ' the key that a License built with empty keys computes for this machine.
            demo.Button2.PerformClick()
            Assert.Equal(LibraryTests.PublicKeyOfThisMachine(), demo.txtPublicKey.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Step3Validation_ShowsInvalidLicenseEditionAndError()
        Using demo As New frm_Main
            demo.Show()
            ' Index 2 selects the third tab, step 3, where Button1 checks txtLicenseKey against
            ' the private key typed in txtPrivateKey.
            demo.TabControl1.SelectedIndex = 2
            demo.txtPrivateKey.Text = "licensee"
            demo.txtLicenseKey.Text = "garbage!"
            demo.Button1.PerformClick()
            Assert.True(demo.GroupBox1.Visible)
            Assert.True(demo.lblLicenseInvalid.Visible)
            Assert.False(demo.lblLicenseValid.Visible)
            Assert.Equal("0", demo.txtLicenseOption.Text)
            Assert.False(demo.txtLicenseOption.Enabled)
            Assert.StartsWith("Error in parsing the License Key - ", demo.txtErrorMessage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NextStepButtons_MoveOn_AndStep3HidesOldResults()
        Using demo As New frm_Main
            demo.Show()
            demo.TabControl1.SelectedIndex = 2
            ' Validating once first gives the results box a chance to show, so the closing
            ' assertion can expect Button4's move to step 3 to hide it.
            demo.Button1.PerformClick()
            demo.TabControl1.SelectedIndex = 0
            demo.Button3.PerformClick()
            Assert.Equal(1, demo.TabControl1.SelectedIndex)
            demo.Button4.PerformClick()
            Assert.Equal(2, demo.TabControl1.SelectedIndex)
            Assert.False(demo.GroupBox1.Visible)
        End Using
    End Sub
End Class
