''' <summary>
''' The main screen: today's schedule of the saved setup, and the buttons to Setup, Allah Names,
''' Quick Reference and Exit.
''' </summary>
Public Class frmSalatAlmanac

#Region " Variables "

    ' The saved setup, handed to frmSetup and taken back when it closes.
    Private gSetupInfo As Setup.SetupInfo
    ' The countries and cities of the default list, and the user's own list of places.
    Private gCity As DataSet
    Private gCountryDataView As DataView
    Private gMyListView As DataView

#End Region

#Region " Start "

    ''' <summary>
    ''' The licence check comes first; an ended trial ends the program before the main screen.
    ''' </summary>
    Public Shared Sub Main()
        Common.CheckVersionType()
        If Not Common.IsTrialDateValid() Then
            MessageBox.Show("The trial period has ended.", Common.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Application.Run(New frmSalatAlmanac)
    End Sub

    Private Function GetResource(ByVal iName As String) As IO.Stream
        Return Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), iName)
    End Function

    ''' <summary>
    ''' Loads the shared images, the country/city data set, My List and the saved setup.
    ''' </summary>
    Private Sub LoadData()
        Common.gKhana_e_Kaba_Image = New Bitmap(GetResource("Khana_e_Kaba.jpg"))
        Common.gBissmillah_Image = New Bitmap(GetResource("Bissmillah.jpg"))
        gCity = New DataSet("City")
        gCity.ReadXml(New Xml.XmlTextReader(GetResource("lkCity.xml")))
        gCountryDataView = New DataView(gCity.Tables("lkCountry"), "", "Name", DataViewRowState.CurrentRows)
        gMyListView = PersonalList.Load()
        gSetupInfo = Setup.Load()
    End Sub

#End Region

#Region " Events "

    Private Sub frmSalatAlmanac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = New Icon(GetResource("SalatAlmanac.ico"))
            Me.Size = New Size(Common.gSize.Width, Common.gSize.Height + 10)
            LoadData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmSalatAlmanac_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            If Setup.IsSetupInfo(gSetupInfo) Then
                Common.WriteDaySchedule(gSetupInfo, e, Me.ClientSize)
                Common.StampInfo(gSetupInfo.Location, e, Me.ClientSize)
            Else
                Common.SetBackGround(e.Graphics, Me.ClientSize)
                Common.SetBissmillah(e.Graphics, Common.gSize)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        Try
            Dim zfSetup As New frmSetup
            zfSetup.SetupInfo = gSetupInfo
            zfSetup.CountryView = gCountryDataView
            zfSetup.CitySet = gCity
            zfSetup.MyListView = gMyListView
            zfSetup.ShowDialog()
            ' After closing, frmSetup.SetupInfo holds the setup as last saved there.
            gSetupInfo = zfSetup.SetupInfo
            zfSetup.Dispose()
            Me.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnAllahNames_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllahNames.Click
        Try
            Dim zfAllahNames As New frmAllahNames
            zfAllahNames.ShowDialog()
            zfAllahNames.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnQuickReference_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuickReference.Click
        Try
            Dim zfQuickReference As New frmQuickReference
            zfQuickReference.ShowDialog()
            zfQuickReference.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

#End Region

End Class
