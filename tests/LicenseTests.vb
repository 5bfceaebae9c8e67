''' <summary>
''' Checks the trial and activation through MRLicense and its form. The licence file is deleted
''' before each test, so every test starts as a first run.
''' </summary>
Public Class LicenseTests

    Sub New()
        IO.File.Delete(MRLicense.LicenseFile)
    End Sub

    <Fact>
    Sub AFreshStateIsInATrialOfThirtyDays()
        Assert.Equal(30, MRLicense.Check_shareware())
        Assert.True(MRLicense.Lic_Check(False, "License"))
    End Sub

    <Fact>
    Sub ATrialThatStarted31DaysAgoHasExpired()
        ' A first run 31 days back gives 30 - 31 = -1, which is held at 0, so Lic_Check refuses.
        IO.File.WriteAllLines(MRLicense.LicenseFile, {Today.AddDays(-31).ToString("yyyy-MM-dd"), ""})
        Assert.Equal(0, MRLicense.Check_shareware())
        Assert.False(MRLicense.Lic_Check(False, "License"))
    End Sub

    <Fact>
    Sub TheFormShowsTheDeviceCodeAndRefusesAWrongOrEmptyCode()
        Using frm As New MRLicense_Frm
            frm.Show()
            Assert.Equal(MRLicense.Device_Code(), frm.LblDevice.Text)
            For Each code As String In {"wrong-code", ""}
                frm.TxtCode.Text = code
                ' Each wrong or empty code brings one error dialog; the form stays open and the
                ' trial keeps all 30 days.
                Assert.Single(Closing(Sub() frm.BtnActivate.PerformClick()))
                Assert.True(frm.Visible)
                Assert.Equal(30, MRLicense.Check_shareware())
            Next
        End Using
    End Sub
End Class
