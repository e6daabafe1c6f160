Imports SalatAlmanac

Public Class FormTests

    <Fact>
    Public Sub QuickReferenceTopicFillsTheInformationPage()
        Using zfQuickReference As New frmQuickReference
            zfQuickReference.Show()
            Dim zTree As TreeView = CType(Member(zfQuickReference, "tvQuickReference"), TreeView)
            ' Selecting the first topic under the first root node is what fills txtQuickReference,
            ' and the test expects it also to switch the tab control to its second page, index 1.
            zTree.SelectedNode = zTree.Nodes(0).Nodes(0)
            Dim zText As String = CType(Member(zfQuickReference, "txtQuickReference"), TextBox).Text
            Assert.StartsWith("ALLAH NAMES" & ControlChars.NewLine, zText)
            Assert.Contains("'Start' button", zText)
            Assert.Equal(1, CType(Member(zfQuickReference, "tabQuickReference"), TabControl).SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub AllahNamesHasHundredCodesEachWithPictureAndMeaning()
        Using zfAllahNames As New frmAllahNames
            ' LoadData is private and is invoked through reflection, so the names view is filled
            ' without showing the form.
            Invoke(zfAllahNames, "LoadData")
            Dim zNames As DataView = CType(Member(zfAllahNames, "gAllahNames"), DataView)
            Assert.Equal(100, zNames.Count)
            For zCode As Short = 1 To 100
                ' Find searches the view's sort key and returns -1 when a code is missing.
                Dim zRow As Integer = zNames.Find(zCode)
                Assert.True(zRow >= 0, "code " & zCode)
                Assert.NotEqual("", CStr(zNames(zRow)("Meaning")))
                ' Each picture is a manifest resource named by its code padded to three digits, so
                ' code 7 reads 007.JPG.
                Using zPicture As New Bitmap(zfAllahNames.GetType().Assembly.GetManifestResourceStream(zfAllahNames.GetType(), zCode.ToString("000") & ".JPG"))
                    Assert.True(zPicture.Width > 0)
                End Using
            Next
            Assert.Equal(2, Split(CStr(zNames(zNames.Find(CShort(85)))("Pronounce")), ",").Length)
        End Using
    End Sub

End Class
