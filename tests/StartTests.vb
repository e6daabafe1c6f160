Imports SalatAlmanac

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub MainFormLoadsItsImagesAndData()
        DeleteSavedFiles()
        Using zfMain As frmSalatAlmanac = ShowMainForm()
            ' The Khana e Kaba image must match Common.gSize, the size the main screen takes its
            ' own size from.
            Assert.Equal(Common.gSize, Common.gKhana_e_Kaba_Image.Size)
            Assert.NotNull(Common.gBissmillah_Image)
            Assert.True(CType(Member(zfMain, "gCountryDataView"), DataView).Count > 0)
            Assert.Equal(0, CType(Member(zfMain, "gMyListView"), DataView).Count)
            ' With the saved files deleted, My List is empty and no location is set up.
            Assert.False(Setup.IsSetupInfo(CType(Member(zfMain, "gSetupInfo"), Setup.SetupInfo)))
        End Using
    End Sub

    <Fact>
    Public Sub TrialRunsOneMonthFromItsInstallationDate()
        Common.gIsTrialVersion = True
        Common.gInstallationDate = Now.Date.AddDays(-10)
        Assert.True(Common.IsTrialDateValid())
        ' Now.AddMonths(-1) less one minute is already past the month, and a date two days ahead
        ' is rejected too.
        Common.gInstallationDate = Now.AddMonths(-1).AddMinutes(-1)
        Assert.False(Common.IsTrialDateValid())
        Common.gInstallationDate = Now.AddDays(2)
        Assert.False(Common.IsTrialDateValid())
    End Sub

End Class
