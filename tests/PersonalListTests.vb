Imports SalatAlmanac

Public Class PersonalListTests

    <Fact>
    Public Sub PlacesAddedAndDeletedInSetupAreWrittenToMyList()
        ' Deleting MyList.csv first means the main screen starts from an empty list, so the one
        ' row read back can only come from this test.
        DeleteSavedFiles()
        Using zfMain As frmSalatAlmanac = ShowMainForm(), zfSetup As frmSetup = ShowSetupForm(zfMain)
            Click(CType(Member(zfSetup, "btnMyListLink"), Control))
            CType(Member(zfSetup, "txtMyLocation"), TextBox).Text = "Los Angeles"
            CType(Member(zfSetup, "nudLatDegree"), NumericUpDown).Value = 34
            CType(Member(zfSetup, "nudLatMinute"), NumericUpDown).Value = 3
            CType(Member(zfSetup, "nudLongDegree"), NumericUpDown).Value = 118
            CType(Member(zfSetup, "NUDLongMinute"), NumericUpDown).Value = 14
            CType(Member(zfSetup, "nudUTCHour"), NumericUpDown).Value = 8
            ' One click each on the hemisphere and sign labels turns the place into 34-3-S,
            ' 118-14-W and -08:00, as the expected row shows; the last click in the list saves it.
            For Each zName As String In New String() {"lblLatNS", "lbllongEW", "lblUTCSign", "btnSavePersonList"}
                Click(CType(Member(zfSetup, zName), Control))
            Next
            ' A second place is saved and then deleted, and only the first may remain, both in the
            ' file and in cmbMyList.
            CType(Member(zfSetup, "txtMyLocation"), TextBox).Text = "Deleted"
            Click(CType(Member(zfSetup, "btnSavePersonList"), Control))
            Click(CType(Member(zfSetup, "btnDelete"), Control))
            Click(CType(Member(zfSetup, "btnPersonalListBack"), Control))

            Dim zRead As DataView = PersonalList.Load()
            Assert.Equal(1, zRead.Count)
            Assert.Equal(New Object() {"Los Angeles", "34-3-S", "118-14-W", "-08:00"}, zRead(0).Row.ItemArray)
            Dim zcmbMyList As ComboBox = CType(Member(zfSetup, "cmbMyList"), ComboBox)
            Assert.Equal(1, zcmbMyList.Items.Count)
            Assert.Equal("Los Angeles", zcmbMyList.GetItemText(zcmbMyList.Items(0)))
        End Using
    End Sub

    <Fact>
    Public Sub NameWithQuotesAndCommasReadsBackTheSame()
        DeleteSavedFiles()
        Dim zList As DataView = PersonalList.Load()
        ' The name holds a comma and doubled quotes. Save encloses each field in quotes and
        ' doubles any quote inside it, and TextFieldParser undoes both on Load.
        zList.Table.Rows.Add("Apostle's Town, ""Old""", "51-30-N", "0-7-W", "+00:00")
        Assert.True(PersonalList.Save(zList))
        Assert.Equal(zList(0).Row.ItemArray, PersonalList.Load()(0).Row.ItemArray)
    End Sub

End Class
