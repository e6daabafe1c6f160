Imports SalatAlmanac

Public Class SetupTests

    ''' <summary>
    ''' Saves a setup with every field given a value, and returns the value written so that a later
    ''' comparison covers all of them.
    ''' </summary>
    Private Shared Function SavedMakkahSetup() As Setup.SetupInfo
        Dim zSetupInfo As Setup.SetupInfo
        zSetupInfo.LocationSelection = Setup.LocationSelection.DefaultList
        zSetupInfo.Location = NewLocation("Makkah", "21-25-N", "39-49-E", "+03:00")
        zSetupInfo.Location.Country = "Saudi Arabia"
        zSetupInfo.Location.DayLightTime = True
        zSetupInfo.Location.SartDate = #3/29/2026#
        zSetupInfo.Location.EndDate = #10/25/2026#
        zSetupInfo.FajrTwilightAngle = 19
        zSetupInfo.AsrShadowlength = 2
        zSetupInfo.MaghribAdjustment = 3
        zSetupInfo.IshaTwilightAngle = 17
        zSetupInfo.Notify = True
        ' Fajr and Ishaa are flagged; -1 is the integer VB gives for True.
        zSetupInfo.NotifyOnSalat = "-1|0|0|0|-1"
        zSetupInfo.Athan = True
        Assert.True(Setup.Save(zSetupInfo))
        Return zSetupInfo
    End Function

    <Fact>
    Public Sub SetupReadBackComparesEqual()
        DeleteSavedFiles()
        ' With setup.dat deleted, Load returns an empty SetupInfo whose City is Nothing. Nothing
        ' compares equal to "" in VB, so IsSetupInfo is False.
        Assert.False(Setup.IsSetupInfo(Setup.Load()))

        Dim zSetupInfo As Setup.SetupInfo
        zSetupInfo.LocationSelection = Setup.LocationSelection.MyList
        zSetupInfo.Location = NewLocation("Los Angeles", "34-3-N", "118-12-W", "-08:00")
        zSetupInfo.NotifyOnSalat = "0|-1|0|0|-1"
        Assert.True(Setup.IsSetupInfo(zSetupInfo))
        Assert.True(Setup.Save(zSetupInfo))
        ' ValueType.Equals compares the structure field by field, including the dates left at
        ' their default, so every field must survive the XML round trip.
        Assert.True(zSetupInfo.Equals(Setup.Load()))
        Assert.Equal("", Setup.Load().Location.Country)
    End Sub

    <Fact>
    Public Sub SavedSetupComesBackIntoFrmSetupUnchanged()
        DeleteSavedFiles()
        Dim zSetupInfo As Setup.SetupInfo = SavedMakkahSetup()
        ' ShowMainForm reads setup.dat through LoadData, and ShowSetupForm hands that setup to
        ' frmSetup as the Setup button does.
        Using zfMain As frmSalatAlmanac = ShowMainForm(), zfSetup As frmSetup = ShowSetupForm(zfMain)
            Assert.Equal("Makkah", CType(Member(zfSetup, "cmbCity"), ComboBox).Text)
            ' Equal, so Back closes Setup without asking to save.
            Assert.True(zSetupInfo.Equals(Invoke(zfSetup, "SetSetupInfo")))
        End Using
    End Sub

    <Fact>
    Public Sub SavedNotifyAndDaylightSavingLeaveTheirControlsEnabled()
        DeleteSavedFiles()
        SavedMakkahSetup()
        Using zfMain As frmSalatAlmanac = ShowMainForm(), zfSetup As frmSetup = ShowSetupForm(zfMain)
            Dim zchkAthan As CheckBox = CType(Member(zfSetup, "chkAthan"), CheckBox)
            Assert.True(zchkAthan.Checked)
            Assert.True(zchkAthan.Enabled)
            ' DayLightTime and Notify were saved True, so the two pickers and chkAthan are
            ' expected to be enabled, not only checked.
            Assert.True(CType(Member(zfSetup, "dtpStartDate"), Control).Enabled)
            Assert.True(CType(Member(zfSetup, "dtpEndDate"), Control).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CountryShowsOnlyItsOwnCities()
        DeleteSavedFiles()
        Using zfMain As frmSalatAlmanac = ShowMainForm(), zfSetup As frmSetup = ShowSetupForm(zfMain)
            ' Setting SelectedValue picks the country by its value, and cmbCity's DataSource must
            ' then be a view holding only that country's two cities.
            CType(Member(zfSetup, "cmbCountry"), ComboBox).SelectedValue = "Cote d'Ivoire"
            Dim zCities As DataView = CType(CType(Member(zfSetup, "cmbCity"), ComboBox).DataSource, DataView)
            Assert.Equal(2, zCities.Count)
            For Each zCity As DataRowView In zCities
                Assert.Equal("Cote d'Ivoire", zCity("CountryName"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SalatLabelClickTogglesTheNotifyString()
        DeleteSavedFiles()
        Using zfMain As frmSalatAlmanac = ShowMainForm(), zfSetup As frmSetup = ShowSetupForm(zfMain)
            Click(CType(Member(zfSetup, "lblFjr"), Control))
            Click(CType(Member(zfSetup, "lblAsr"), Control))
            ' The flags run Fajr, Zuhr, Asr, Maghrib, Ishaa, so setting Fajr and Asr sets
            ' positions one and three; a second click on Fajr clears it.
            Assert.Equal("-1|0|-1|0|0", Invoke(zfSetup, "GetNotifySalatString"))
            Click(CType(Member(zfSetup, "lblFjr"), Control))
            Assert.Equal("0|0|-1|0|0", Invoke(zfSetup, "GetNotifySalatString"))
        End Using
    End Sub

    <Fact>
    Public Sub DaylightSavingPickersShowShortDates()
        DeleteSavedFiles()
        Using zfMain As frmSalatAlmanac = ShowMainForm(), zfSetup As frmSetup = ShowSetupForm(zfMain)
            For Each zName As String In New String() {"dtpStartDate", "dtpEndDate"}
                ' The cast to the Windows Forms type reads the base Format, which the program's
                ' DateTimePicker shadows with its own enum.
                Dim zPicker As System.Windows.Forms.DateTimePicker = CType(Member(zfSetup, zName), System.Windows.Forms.DateTimePicker)
                Assert.Equal(System.Windows.Forms.DateTimePickerFormat.Short, zPicker.Format)
            Next
        End Using
    End Sub

End Class
