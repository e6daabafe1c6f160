Imports SalatAlmanac

Public Class PerosnalListTests

    <Fact>
    Public Sub ListWrittenReadsBackTheSame()
        DeleteSavedFiles()
        Dim zList As DataView = PerosnalList.Load()
        Assert.Equal(0, zList.Count)

        zList.Table.Rows.Add("Los Angeles", "34-3-N", "118-12-W", "-08:00")
        zList.Table.Rows.Add("Apostle's Town, ""Old""", "51-30-N", "0-7-W", "+00:00")
        zList.Table.Rows.Add("Deleted", "1-0-S", "1-0-E", "+01:00")
        zList.Delete(zList.Find("Deleted"))
        Assert.True(PerosnalList.Save(zList))

        Dim zRead As DataView = PerosnalList.Load()
        Assert.Equal(2, zRead.Count)
        For zRow As Integer = 0 To 1
            Assert.Equal(zList(zRow).Row.ItemArray, zRead(zRow).Row.ItemArray)
        Next
        Assert.Equal(1, zRead.Find("Los Angeles"))
    End Sub

End Class
