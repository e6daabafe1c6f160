''' <summary>
''' One form holds three stacked panels: setup, personal list and preview. Only one is visible at a
''' time.
''' </summary>
Public Class frmSetup

    '........................................................................
    '
    '   Name:   frmSetup
    '
    '   Called By:  frmSalatAlmanac
    '
    '   Calls:  None
    '
    '   Description:    This is the Setup Form in which the setup process after getting
    '                   the required information it saves the information.
    '
    '......................................................................

#Region "Constant"

    ''' <summary>
    ''' Both daylight saving searches scan this many days.
    ''' </summary>
    Private Const DAYS_IN_WEEK As Short = 7
    Private Const WAIT As Short = 100

#End Region

#Region " Variables "

    '.....................................................................
    '   Type:      SetupInfo
    '   Desecription:   Hold the info of the setup, this variable
    '                   is transfered from SalatAlmanac form.
    '.....................................................................
    Private gSetupInfo As Setup.SetupInfo

    '.........................................................................................
    '   Type:   SetupInfo
    '   Desecription:   This variable will hold the current user selection and will used for
    '                   PreviewSetupInfo
    '.........................................................................................
    Private gPreviewSetupInfo As Setup.SetupInfo

    '.....................................................................
    '   Type:      DataSet
    '   Desecription:   Holds the cities of the world,
    '                   this variable is transfered from SalatAlamanc form.
    '.....................................................................
    Private gCity As DataSet

    '.....................................................................
    '   Type:      CountryView
    '   Desecription:   Holds the list of all countries of the world,
    '                   this variable is transfered from SalatAlamanc form.
    '.....................................................................
    Private gCountryDataView As DataView

    '.....................................................................
    '   Type:      CityView
    '   Desecription:   Holds the list of all the cities of the world, ordered only
    '                   to show the cities of the selected country
    '                   the selected country is in gSetupInfo.Country member.
    '.....................................................................
    Private gCityDataView As DataView
    '.....................................................................
    '   Type:      gMyListView
    '   Desecription:   Holds the list of all the cities in the personal list
    '                   this variable is transfered from SalatAlamanc form.
    '.....................................................................
    Private gMyListView As DataView
    '.....................................................................
    '   Type:      gTimeZoneView
    '   Desecription:   Holds the list of all the time zones of the world
    '                   this variable is transfered from SalatAlamanc form.
    '.....................................................................
    Private gTimeZoneView As DataView

    ''' <summary>
    ''' This is the index into gMyListView of the row shown on the personal list panel. Delete works
    ''' on this row, and Next and Previous step from it.
    ''' </summary>
    Private gPersonalListRowIndex As Short
    ''' <summary>
    ''' This is set after an add, edit or delete. The Back button writes the list only when it is
    ''' True.
    ''' </summary>
    Private gIsPersonalListChange As Boolean


    '.......................................................................
    '   Type:   Color
    '   Desecription:   For the selected color
    '.......................................................................
    Private gSelectionColor As Color = Color.SeaGreen

    '.......................................................................
    '   Type:   Color
    '   Desecription:   For the UnSelected Color.
    '.......................................................................
    Private gUnSelectionColor As Color = Color.LightGray

#End Region

#Region " Properties "

    '.........................................................................................
    '   Name:       SetupInfo 
    '
    '   Type:       Get/Set 
    '
    '   Called by:  SalatAlmanac
    '
    '   Parameters: None
    '
    '   Returns:    SetupInfo          
    '
    '   Calls:      None
    '
    '   Description: Is called to get/set SetupInfo Structure
    '
    '     Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Public Property SetupInfo() As Setup.SetupInfo
        Get
            ' This returns the setup as last loaded or successfully saved. The caller can read it
            ' after the form closes to pick up a saved change.
            Return gSetupInfo
        End Get

        Set(ByVal Value As Setup.SetupInfo)
            ' Set this before the form loads. ShowSetupInfo fills the controls from it, and
            ' SaveSetup and IsRelatedtoSetup compare against it.
            gSetupInfo = Value
        End Set
    End Property
    '.........................................................................................
    '   Name:       CountryView
    '
    '   Type:       Get/Set 
    '
    '   Called by:  SalatAlmanac
    '
    '   Parameters: None
    '               
    '   Returns:    Is called to Get/Set CountryView variable
    '          
    '   Calls:      None
    '
    '   Description: Is called to Get/Set CountryView variable
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Public Property CountryView() As DataView
        Get
            Return gCountryDataView
        End Get

        Set(ByVal Value As DataView)
            ' The view is bound to cmbCountry. Its Name column is both displayed and used as the
            ' filter value for the cities.
            gCountryDataView = Value
        End Set
    End Property
    '........................................................................
    '   Name:       CitySet
    '
    '   Type:       Get/Set 
    '
    '   Called by:  SalatAlmanac
    '
    '   Parameters: None
    '       
    '   Returns:    DataSet
    '
    '   Calls:      None
    '
    '   Description: Is called to get/set CitySet variable
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:           Short Desc:
    '
    '
    '........................................................................
    Public Property CitySet() As DataSet
        Get
            Return gCity
        End Get

        Set(ByVal Value As DataSet)
            ' The data set must hold a table lkCity with CountryName, Name, Latitude, Longitude
            ' and UTC columns. The city view is rebuilt from it on every country change.
            gCity = Value
        End Set
    End Property
    '.........................................................................................
    '   Name:       MyListView 
    '
    '   Type:       Get/Set 
    '
    '   Called by:  SalatAlmanac
    '
    '   Parameters: None
    '               
    '   Returns:    MyListView 
    '            
    '   Calls:      None
    '
    '   Description: Is called to get/set MyListView
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Public Property MyListView() As DataView
        Get
            Return gMyListView
        End Get

        Set(ByVal Value As DataView)
            ' The view needs Name, Latitude, Longitude and UTC columns and a sort on Name for the
            ' Find calls. Personal list edits are made directly to this view and written by
            ' PersonalList.Save.
            gMyListView = Value
        End Set
    End Property
#End Region

#Region " Methods "
    '.........................................................................................
    '   Name:       InitControl
    '
    '   Type:       Private
    '
    '   Called by:  frmSetup_Load 
    '               
    '   Parameters: None    
    '
    '   Returns:    None       
    '
    '   Calls:      None       
    '
    '   Description: Initialize the control that can't be done at run time
    '
    '
    '   Modification log:
    '
    '   Modified by:    Date:      Bug#: Short Desc:
    '
    '
    '.........................................................................................
    Private Sub InitControl()
        ' The icon comes from an embedded resource whose name is resolved relative to frmSetup's
        ' namespace, so renaming either changes the lookup.
        Me.Icon = New Icon(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "SalatAlmanac.ico"))
        Me.Text = "Setup"
        ' All three panels share this size and sit at the origin. Only one is visible at a time,
        ' and the form switches screens by toggling Visible.
        Me.Size = New Size(Common.gSize.Width, Common.gSize.Height + 10)
        Me.BackColor = Color.White
        Me.ControlBox = True
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Menu = New MainMenu
        pnlSetup.Size = New Size(Common.gSize.Width, Common.gSize.Height + 10)
        pnlPersonalList.Size = New Size(Common.gSize.Width, Common.gSize.Height + 10)
        pnlPreview.Size = New Size(Common.gSize.Width, Common.gSize.Height + 10)
        pnlSetup.Visible = True
        pnlPersonalList.Visible = False
        pnlPreview.Visible = False
        cmbCountry.DropDownStyle = ComboBoxStyle.DropDownList
        cmbCity.DropDownStyle = ComboBoxStyle.DropDownList
        cmbMyList.DropDownStyle = ComboBoxStyle.DropDownList

        'lblIsh
        lblIsh.BackColor = gUnSelectionColor
        ' The five prayer labels sit in one row, 31 pixels wide at 32-pixel steps, from lblFjr at
        ' 77 to lblIsh at 205. Their TabIndex 21–25 follows chkNotify at 20. Each starts
        ' unselected in gUnSelectionColor.
        lblIsh.Bounds = New Rectangle(205, 242, 31, 16)
        lblIsh.Text = "ISH"
        lblIsh.VAlign = VAlign.Middle
        lblIsh.HAlign = HAlign.Middle
        lblIsh.BorderStyle = BorderStyle.FixedSingle
        lblIsh.TabIndex = 25
        Me.pnlSetup.Controls.Add(lblIsh)

        'lblMag
        lblMag.BackColor = gUnSelectionColor
        lblMag.Bounds = New Rectangle(173, 242, 31, 16)
        lblMag.Text = "MAG"
        lblMag.VAlign = VAlign.Middle
        lblMag.HAlign = HAlign.Middle
        lblMag.BorderStyle = BorderStyle.FixedSingle
        lblMag.TabIndex = 24
        Me.pnlSetup.Controls.Add(lblMag)

        'lblAsr
        lblAsr.BackColor = gUnSelectionColor
        lblAsr.Bounds = New Rectangle(141, 242, 31, 16)
        lblAsr.Text = "ASR"
        lblAsr.VAlign = VAlign.Middle
        lblAsr.HAlign = HAlign.Middle
        lblAsr.BorderStyle = BorderStyle.FixedSingle
        lblAsr.TabIndex = 23
        Me.pnlSetup.Controls.Add(lblAsr)

        'lblZhr
        lblZhr.BackColor = gUnSelectionColor
        lblZhr.Bounds = New Rectangle(109, 242, 31, 16)
        lblZhr.Text = "ZHR"
        lblZhr.VAlign = VAlign.Middle
        lblZhr.HAlign = HAlign.Middle
        lblZhr.BorderStyle = BorderStyle.FixedSingle
        lblZhr.TabIndex = 22
        Me.pnlSetup.Controls.Add(lblZhr)

        'lblFjr
        lblFjr.BackColor = gUnSelectionColor
        lblFjr.Bounds = New Rectangle(77, 242, 31, 16)
        lblFjr.Text = "FJR"
        lblFjr.VAlign = VAlign.Middle
        lblFjr.HAlign = HAlign.Middle
        lblFjr.BorderStyle = BorderStyle.FixedSingle
        lblFjr.TabIndex = 21
        Me.pnlSetup.Controls.Add(lblFjr)

        'lblLatNS
        lblLatNS.Bounds = New Rectangle(64, 88, 40, 20)
        ' The hemisphere and sign labels start at N, E and +, the same defaults ClearPersonalList
        ' restores. A click or the space key toggles them.
        lblLatNS.Text = "N"
        lblLatNS.VAlign = VAlign.Middle
        lblLatNS.HAlign = HAlign.Middle
        lblLatNS.BorderStyle = BorderStyle.FixedSingle
        lblLatNS.TabIndex = 3
        Me.pnlPersonalList.Controls.Add(lblLatNS)

        'lbllongEW
        lbllongEW.Bounds = New Rectangle(64, 112, 40, 20)
        lbllongEW.Text = "E"
        lbllongEW.VAlign = VAlign.Middle
        lbllongEW.HAlign = HAlign.Middle
        lbllongEW.BorderStyle = BorderStyle.FixedSingle
        lbllongEW.TabIndex = 7
        Me.pnlPersonalList.Controls.Add(lbllongEW)

        'lblUTCSign
        lblUTCSign.Bounds = New Rectangle(64, 136, 40, 20)
        lblUTCSign.Text = "+"
        lblUTCSign.VAlign = VAlign.Middle
        lblUTCSign.HAlign = HAlign.Middle
        lblUTCSign.BorderStyle = BorderStyle.FixedSingle
        lblUTCSign.TabIndex = 11
        Me.pnlPersonalList.Controls.Add(lblUTCSign)

        '.......................................................................
        '   LabelData:      lblStartDate
        '   PlaceHolder:    Form.dtpStartDate.
        '   Comment:        Placing the date on label
        '.......................................................................
        dtpStartDate.Location = lblStartDate.Location
        dtpStartDate.Size = lblStartDate.Size
        dtpStartDate.Format = DateTimePickerFormat.Short
        dtpStartDate.TabIndex = 17
        ' The picker takes the placeholder label's position, size and parent panel, and then the
        ' label is removed. The TabIndex keeps the label's slot in the tab order.
        lblStartDate.Parent.Controls.Add(dtpStartDate)
        lblStartDate.Parent.Controls.Remove(lblStartDate)

        '.......................................................................
        '   LabelData:      lblEndDate
        '   PlaceHolder:    Form.dtpEndDate.
        '   Comment:        Placing the date on label
        '.......................................................................
        dtpEndDate.Location = lblEndDate.Location
        dtpEndDate.Size = lblEndDate.Size
        dtpEndDate.Format = DateTimePickerFormat.Short
        dtpEndDate.TabIndex = 19
        lblEndDate.Parent.Controls.Add(dtpEndDate)
        lblEndDate.Parent.Controls.Remove(lblEndDate)

        ' Athan stays disabled until Notify is checked; chkNotify_CheckedChanged enables it.
        chkAthan.Enabled = False
    End Sub
    '.........................................................................................
    '   Name:       SetSetupCombo
    '
    '   Type:       Private
    '
    '   Called by:  frmSetup_Load 
    '               
    '   Parameters: None
    '               
    '   Returns:    None
    '          
    '   Calls:      None
    '
    '   Description:    Is called when the SalatAlmanac is first shown to display
    '                   the information in the combo box.
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub SetSetupCombo()
        With cmbCountry
            ' ValueMember is set before DataSource so that SelectedValue returns the Name column
            ' from the first binding.
            .ValueMember = "Name"
            .DisplayMember = "Name"
            .DataSource = gCountryDataView
        End With
        With cmbMyList
            .ValueMember = "Name"
            .DisplayMember = "Name"
            .DataSource = gMyListView
        End With

    End Sub
    '.........................................................................................
    '   Name:       SetSetupInfo
    '
    '   Type:       Private
    '
    '   Called by:  SaveSetup()
    '               
    '   Parameters: None
    '               
    '   Returns:    SetupInfo
    '            
    '   Calls:      None
    '
    '   Description:    Is called when the user choosed to save the information of
    '                   the setup, so that is set the structure of setup information 
    '                   to save it.
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             SetupInfo           Information         Type of selected setup information.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '               
    '.........................................................................................
    Private Function SetSetupInfo() As Setup.SetupInfo
        ' This builds a SetupInfo from the controls. It throws with a user-facing message when the
        ' location is incomplete or not found, or when the daylight saving dates are out of order.
        Dim TempIndex As Short
        Dim SetupInfo As Setup.SetupInfo

        If rbtCountry.Checked Then
            ' With an empty list or no selection the combo text is empty, which is treated as
            ' incomplete.
            If cmbCountry.Text = "" Or cmbCity.Text = "" Then
                Throw New Exception("Incomplete information, please select country/city, try again...")
            End If

            ' Find searches the view's sort column, Name, and returns -1 when no row matches. The
            ' coordinates and UTC come from the matched row of the current country's view, not
            ' from the combo text.
            TempIndex = gCityDataView.Find(cmbCity.SelectedValue)
            If TempIndex >= 0 Then
                SetupInfo.LocationSelection = Setup.LocationSelection.DefaultList
                ' Country and city come from the matched data row, not from the combo text.
                SetupInfo.Location.Country = gCityDataView.Item(TempIndex).Item("CountryName")
                SetupInfo.Location.City = gCityDataView.Item(TempIndex).Item("Name")
                SetupInfo.Location.Latitude = gCityDataView.Item(TempIndex).Item("Latitude")
                SetupInfo.Location.Longitude = gCityDataView.Item(TempIndex).Item("Longitude")
                SetupInfo.Location.UTC = gCityDataView.Item(TempIndex).Item("UTC")
            Else
                Throw New Exception("City information not found...")
            End If
        Else

            If cmbMyList.Text = "" Then
                Throw New Exception("Incomplete information, please select your locarion, try again...")
            End If

            ' Find matches against the sort key of gMyListView, so the view handed in through
            ' MyListView has to be sorted on Name. A result of -1 means the name is not in the
            ' list.
            TempIndex = gMyListView.Find(cmbMyList.Text)
            If TempIndex >= 0 Then
                SetupInfo.LocationSelection = Setup.LocationSelection.MyList
                ' My List entries carry no country. The entry name goes into City, which
                ' ShowSetupInfo puts back into cmbMyList.
                SetupInfo.Location.Country = ""
                SetupInfo.Location.City = gMyListView.Item(TempIndex).Item("Name")
                SetupInfo.Location.Latitude = gMyListView.Item(TempIndex).Item("Latitude")
                SetupInfo.Location.Longitude = gMyListView.Item(TempIndex).Item("Longitude")
                SetupInfo.Location.UTC = gMyListView.Item(TempIndex).Item("UTC")
            Else
                Throw New Exception("My list information not found...")
            End If
        End If

        ' These values fit Short given the designer ranges: Fajr and Isha angles 10–20, Asr shadow
        ' length 1–2 and Maghrib adjustment 0–30.
        SetupInfo.FajrTwilightAngle = CShort(nudFajrtwilightangle.Value)
        SetupInfo.AsrShadowlength = CShort(nudAsrShadowLength.Value)
        SetupInfo.MaghribAdjustment = CShort(nudMaghribAdjustment.Value)
        SetupInfo.IshaTwilightAngle = CShort(nudIshaatwilightangle.Value)
        SetupInfo.Location.DayLightTime = chkDayLightTime.Checked
        If chkDayLightTime.Checked Then
            '   Checking the dates of daylight savings with the SalatAlmanac Form
            If dtpStartDate.Value >= dtpEndDate.Value Then
                Throw New SalatCalculatorException("DayLight saving time, start date should not equal or bigger then end date, try again...")
            End If
            ' The dates are stored only while daylight saving is on. Otherwise they keep the
            ' default value of the freshly declared SetupInfo.
            SetupInfo.Location.SartDate = dtpStartDate.Value
            SetupInfo.Location.EndDate = dtpEndDate.Value
        End If
        SetupInfo.Notify = chkNotify.Checked
        ' The notify string holds five flags in the order lblFjr, lblZhr, lblAsr, lblMag, lblIsh,
        ' and SetNotifySalat reads them back in that order.
        SetupInfo.NotifyOnSalat = GetNotifySalatString()
        SetupInfo.Athan = chkAthan.Checked
        Return SetupInfo
    End Function
    '.........................................................................................
    '   Name:       SaveSetup
    '
    '   Type:       Private
    '
    '   Called by:  Closing Event of the Form 
    '               
    '   Parameters: None
    '               
    '   Returns:    None
    '
    '   Calls:      None
    '
    '   Description:    Is called when the user close the Setup form, this Method
    '                   will save the information of the setup. and set the Bool to
    '                   true.
    '
    '                   The set consists of:
    '                   1. set the SetupInfo structure as in SetSetupinfo()
    '                   2. Check if there is a change between the structure of the setup info 
    '                      and the current info of gSetupInfo.
    '                   3. if there is a change, save the SetupInfo info if default list else
    '                      will save the MyList view to the CSV File.
    '
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub SaveSetup()
        Dim SetupInfo As Setup.SetupInfo
        SetupInfo = SetSetupInfo()
        ' The values read back from the controls are compared with gSetupInfo, the last loaded or
        ' saved setup. The user is asked only when they differ, so an untouched form closes
        ' without a prompt.
        If Not SetupInfo.Equals(gSetupInfo) Then
            Select Case MessageBox.Show("Do you want to save the changes?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Case DialogResult.Yes
                    ' gSetupInfo takes the new values only when Setup.Save reports success. After
                    ' a failed save or a No answer it keeps the old values, and the next save or
                    ' close compares against those and asks again.
                    If Setup.Save(SetupInfo) Then
                        gSetupInfo = SetupInfo
                        MessageBox.Show("Changes has been saved successfully.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Else
                        MessageBox.Show("Unable to save changes successfully...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    End If
                Case DialogResult.No
            End Select
        End If
    End Sub
    '.........................................................................................
    '   Name:       ShowSetupInfo
    '
    '   Type:       Private
    '
    '   Called by:  frmSetupInfo_Load
    '               
    '   Parameters: SetupInfo
    '               
    '   Returns:    None
    '
    '   Calls:      None
    '
    '   Description:    Is called when form is first shown, this method will check if current 
    '                   information on the setup is valid or not, if it is not and the setup procees
    '                   did not happened before, then it will clear out the information.
    '
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub ShowSetupInfo(ByVal iSetupInfo As Setup.SetupInfo)

        '   Check if setup information is not empty, then fill out the information else clear out 
        '   the current information in the setup form

        If Setup.IsSetupInfo(iSetupInfo) Then
            If iSetupInfo.LocationSelection = Setup.LocationSelection.DefaultList Then
                rbtCountry.Checked = True
                ' The country must be selected before the city. Setting it raises
                ' cmbCountry_SelectedIndexChanged, which rebuilds gCityDataView and rebinds
                ' cmbCity to that country's cities. Only then can the saved city name be matched.
                cmbCountry.SelectedValue = iSetupInfo.Location.Country
                cmbCity.SelectedValue = iSetupInfo.Location.City
            Else
                rbtMyList.Checked = True
                cmbMyList.SelectedValue = iSetupInfo.Location.City
            End If

            ' A stored value outside those same ranges raises an exception on assignment, and the
            ' Load handler shows it.
            nudFajrtwilightangle.Value = iSetupInfo.FajrTwilightAngle
            nudAsrShadowLength.Value = iSetupInfo.AsrShadowlength
            nudMaghribAdjustment.Value = iSetupInfo.MaghribAdjustment
            nudIshaatwilightangle.Value = iSetupInfo.IshaTwilightAngle
            ' The check box is set before the dates on purpose. Checking it raises
            ' CheckedChanged, which calls SetDaylightsaving and fills both pickers with the
            ' April and October suggestions. Only the saved dates assigned after that call
            ' survive.
            chkDayLightTime.Checked = iSetupInfo.Location.DayLightTime
            If iSetupInfo.Location.DayLightTime Then
                ' Round-tripping through ToShortDateString keeps only the date part of each stored
                ' value.
                dtpStartDate.Value = CDate(iSetupInfo.Location.SartDate.ToShortDateString())
                dtpEndDate.Value = CDate(iSetupInfo.Location.EndDate.ToShortDateString())
            End If
            chkNotify.Checked = iSetupInfo.Notify
            SetNotifySalat(iSetupInfo.NotifyOnSalat)
            ' Athan is restored after Notify because chkNotify_CheckedChanged copies the Notify
            ' state into chkAthan. If Athan were set first, the saved Athan value would be
            ' overwritten whenever the Notify state changes.
            chkAthan.Checked = iSetupInfo.Athan
        Else
            ClearSetupInfo()
        End If
    End Sub
    '.........................................................................................
    '   Name:       ClearSetupInfo
    '
    '   Type:       Private
    '
    '   Called by:  ShowSetupInfo
    '               
    '   Parameters: SetupInfo
    '               
    '   Returns:    None
    '
    '   Calls:      None
    '
    '   Description:    Is called when form is first shown, this method will check if current 
    '                   information on the setup is valid or not, if it is not and the setup procees
    '                   did not happened before, then it will clear out the information.
    '
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub ClearSetupInfo()
        rbtCountry.Checked = True
        ' Index 0 needs at least one country and one city in the bound lists; with an empty list
        ' the assignment throws.
        cmbCountry.SelectedIndex = 0
        cmbCity.SelectedIndex = 0
        ' -1 leaves no personal location selected.
        cmbMyList.SelectedIndex = -1
        ' The defaults are 18 for both angles, 1 for shadow length and 0 for the Maghrib
        ' adjustment, all inside the designer ranges. They replace the designer's starting value
        ' of 15.
        nudFajrtwilightangle.Value = 18
        nudAsrShadowLength.Value = 1
        nudMaghribAdjustment.Value = 0
        nudIshaatwilightangle.Value = 18
        chkDayLightTime.Checked = False
        ' Enabled is set directly because assigning False to an already unchecked box raises no
        ' CheckedChanged, so the handler would not disable the pickers.
        dtpStartDate.Enabled = chkDayLightTime.Checked
        dtpEndDate.Enabled = chkDayLightTime.Checked
        ' The suggested April and October dates are filled in even though the pickers stay
        ' disabled.
        SetDaylightsaving()
        chkNotify.Checked = False
    End Sub
    '.........................................................................................
    '   Name:       SetDaylightsaving
    '
    '   Type:       Private
    '
    '   Called by:  checkchanged of chkDayLightTime
    '               
    '   Parameters: None
    '               
    '   Returns:    None
    '
    '   Calls:      GetDSTStartDate
    '               GetDSTEndDate
    '
    '   Description:    Is called to set the date pickers selection for daylight saving time,
    '                   Called to help the user to select start and end date of DST according
    '                   to the first day of Sunday and last day of Sunday of April and October
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub SetDaylightsaving()
        ' April and October are passed as the start and end months. Both dates fall in the current
        ' year, and only their date part is kept.
        dtpStartDate.Value = CDate(GetDSTStartDate(Calculator.Months.April).ToShortDateString())
        dtpEndDate.Value = CDate(GetDSTEndDate(Calculator.Months.October).ToShortDateString())
    End Sub
    '.........................................................................................
    '   Name:       GetDSTStartDate
    '
    '   Type:       Private
    '
    '   Called by:  SetDaylightsaving()
    '               
    '   Parameters: Start Month of DST
    '               
    '   Returns:    Start Date of DST
    '
    '   Calls:      Initialize
    '
    '   Description:    Is called to return the start of daylight time, the start is set to
    '                   the first Sunday of April at 2 A.M
    '
    '                   The method goes as follows:
    '                   1. get the month of April
    '                   2. check if the first 7 days of April is Sunday
    '                   3. Set the hours and minutes of the first Sunday
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             start month        iStartMonth         start month of the DST
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Function GetDSTStartDate(ByVal iStartMonth As Calculator.Months) As Date
        ' Days 1 to 7 of any month always include one Sunday, so the loop returns inside. If the
        ' 1st is a Wednesday, the 5th is returned. The Calculator.Months value is used as the
        ' month number in the date text, so it must equal the calendar month.
        Dim StartDST As Date
        'Go through all the days in the month of April [least month of the first of seven day]
        '
        For Day As Short = 1 To DAYS_IN_WEEK
            '   Get the first day of week (Sunday) for the current year, month and current day
            StartDST = CDate(Now.Year & "," & iStartMonth & "," & Day)

            '   Check if the first day of week is Sunday, if yes then return the date found,
            '   this date is what we are looking for DST Start.
            '   do not need to check twice.
            If StartDST.DayOfWeek = DayOfWeek.Sunday Then
                Return StartDST
            End If
        Next
    End Function
    '.........................................................................................
    '   Name:       GetDSTEndDate
    '
    '   Type:       Private
    '
    '   Called by:  SetDaylightsaving()
    '               
    '   Parameters: end month of DST
    '               
    '   Returns:    End data of DST
    '            
    '   Calls:      Initialize
    '               DaysInMonth
    '
    '   Description:    Is called to return the end of daylight saving time. The end is set to
    '                   the last Sunday of October at 2 A.M
    '
    '                   The method goes as follows:
    '                   1. get the last month of October.
    '                   2. check if daysinmonth of October is Sunday (last day of seven days).
    '                   3. return the last seven days of the month of the last month.
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             end month          iEndMonth           end month of the DST
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Function GetDSTEndDate(ByVal iEndMonth As Calculator.Months) As Date
        Dim EndDST As Date
        ' The search counts down from the month's last day, and one of the last seven days is
        ' always a Sunday. October has 31 days, so if the 31st is a Thursday the 27th is returned.
        ' The month value also feeds DaysInMonth, so it must equal the calendar month number.
        Dim iMonthDay, LastDaysOfEndMonth As Short

        '   Get in the currect year the last seven days of the month of October
        LastDaysOfEndMonth = CShort(DateTime.DaysInMonth(Now.Year, iEndMonth))

        'Go throug the last week of October
        For iMonthDay = LastDaysOfEndMonth To LastDaysOfEndMonth - DAYS_IN_WEEK Step -1

            '   Get the first day of week (Sunday) for the current year, month and current day
            EndDST = CDate(Now.Year & "," & iEndMonth & "," & iMonthDay)

            '   Check if the first day of week is Sunday, if yes then return the date found,
            '   this date is what we are looking for which is DST last Sunday of (end Month)

            If EndDST.DayOfWeek = DayOfWeek.Sunday Then
                ' The first Sunday found counting down is the last Sunday of iEndMonth.
                Return EndDST
            End If
        Next
    End Function
    '.........................................................................................
    '   Name:       GetNotifySalatString 
    '
    '   Type:       Private
    '
    '   Called by:  SetSetupInfo 
    '               
    '   Parameters: None       
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called to get all the selected salat
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name             Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Function GetNotifySalatString() As String
        Dim zsIsh, zsMag, zsAsr, zsZhr, zsFjr As String

        'Return value true or false 
        'convert true into -1 or 0 (false).

        zsFjr = (CInt(lblFjr.BackColor.Equals(gSelectionColor))).ToString
        zsZhr = (CInt(lblZhr.BackColor.Equals(gSelectionColor))).ToString
        zsAsr = (CInt(lblAsr.BackColor.Equals(gSelectionColor))).ToString
        zsMag = (CInt(lblMag.BackColor.Equals(gSelectionColor))).ToString
        zsIsh = (CInt(lblIsh.BackColor.Equals(gSelectionColor))).ToString

        ' The field order must match the indexes 0 to 4 read in SetNotifySalat.
        Return zsFjr & "|" & zsZhr & "|" & zsAsr & "|" & zsMag & "|" & zsIsh
    End Function
    '.........................................................................................
    '   Name:       SetNotifySalat 
    '
    '   Type:       Private
    '
    '   Called by:  ShowSetupInfo 
    '               
    '   Parameters: SetNotifySalat     
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called to set all the selected salat from the setup file, convert the
    '                enterd value into "0" or "1" in array zsNotify and accordingly set the value
    '                to the radio button.
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '              string             iNotifySalat       eg: "1|0|0|0|1".
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub SetNotifySalat(ByVal iNotifySalat As String)
        Dim zsNotify() As String

        'Split the string 
        zsNotify = Split(iNotifySalat, "|")
        ' An empty or single-part string leaves all five labels as they are. Only "0" means
        ' unselected. Any other part, including the "-1" written by GetNotifySalatString, marks
        ' that prayer selected.
        If zsNotify.GetUpperBound(0) > 0 Then
            'Set the backcolor of the labels accordingly  
            If zsNotify(0) = "0" Then
                lblFjr.BackColor = gUnSelectionColor
            Else
                lblFjr.BackColor = gSelectionColor
            End If
            If zsNotify(1) = "0" Then
                lblZhr.BackColor = gUnSelectionColor
            Else
                lblZhr.BackColor = gSelectionColor
            End If
            If zsNotify(2) = "0" Then
                lblAsr.BackColor = gUnSelectionColor
            Else
                lblAsr.BackColor = gSelectionColor
            End If
            If zsNotify(3) = "0" Then
                lblMag.BackColor = gUnSelectionColor
            Else
                lblMag.BackColor = gSelectionColor
            End If
            If zsNotify(4) = "0" Then
                lblIsh.BackColor = gUnSelectionColor
            Else
                lblIsh.BackColor = gSelectionColor
            End If
        End If
    End Sub
    '.........................................................................................
    '   Name:       ShowPersonalList 
    '
    '   Type:       Private
    '
    '   Called by:  btnNextRec_Click
    '               btnPreviousRec_Click
    '               btnFirstRec_Click
    '               btnLastRec_Click
    '               btnFind_Click
    '               btnDelete_Click
    '               btnMyListLink_Click
    '               
    '   Parameters: Index of PersonalList     
    '               
    '   Returns:    None
    '            
    '   Calls:      ClearPersonalList
    '               ShowRecordNumber
    '
    '   Description:    Display the information of the selected list, get values in sZtring 
    '                   and split them then show them in the controls. 
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             number             RowIndex               RowIndex 
    '   
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub ShowPersonalList(ByVal iRowIndex As Short)
        ' An index outside 0 to Count-1 is ignored. At either end the navigation buttons therefore
        ' do nothing, and gPersonalListRowIndex keeps the row last shown.
        If iRowIndex >= 0 And iRowIndex < gMyListView.Count Then

            'Clear the controls
            ClearPersonalList()
            Dim zsLatitude As String() 'Latitude string array 
            Dim zsLongitude As String() 'Longitude string array
            Dim zsUTC As String 'UTC string

            gPersonalListRowIndex = iRowIndex 'Holding the current-index in the CSV data...
            With gMyListView.Item(iRowIndex)

                'Place text into the users location.
                txtMyLocation.Text = .Item("Name")

                'Places values into latitude degree, latitude minute, latitude ns.
                zsLatitude = Split(.Item("Latitude"), "-")
                ' Assigning a value outside a NumericUpDown's Minimum..Maximum raises an
                ' exception. The designer limits latitude degrees to 0–64, longitude degrees to
                ' 0–180 and all minutes to 0–59.
                nudLatDegree.Value = CDec(zsLatitude(0))
                nudLatMinute.Value = CDec(zsLatitude(1))
                lblLatNS.Text = zsLatitude(2)

                'Places values into longitude degree, longitude minute, longitude ew.
                zsLongitude = Split(.Item("Longitude"), "-")
                nudLongDegree.Value = CDec(zsLongitude(0))
                NUDLongMinute.Value = CDec(zsLongitude(1))
                lbllongEW.Text = zsLongitude(2)

                'Places values into UTC hour, UTC minute, UTCSign
                zsUTC = .Item("UTC")
                ' UTC is stored as a sign, a two-digit hour, a colon and a two-digit minute, built
                ' with Format "00". For "+03:30", Substring(0,1) is "+", Substring(1,2) is "03"
                ' and Substring(4,2) is "30", skipping the colon at index 3. The hour control
                ' accepts 0–14.
                lblUTCSign.Text = zsUTC.Substring(0, 1)
                nudUTCHour.Value = CDec(zsUTC.Substring(1, 2))
                nudUTCMinute.Value = CDec(zsUTC.Substring(4, 2))
            End With
            'Show Record number
            ShowRecordNumber(CShort(iRowIndex + 1))
        End If
    End Sub
    '.........................................................................................
    '   Name:       ClearPersonalList 
    '
    '   Type:       Private
    '
    '   Called by:  ShowPersonalList
    '               btnClear_Click
    '               
    '   Parameters: None  
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Clears the personal list information.
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             NOT APPLICABLE
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub ClearPersonalList()
        ' A blank entry defaults to zeros with N, E and +, so a new location saved without
        ' touching the signs is north, east and ahead of UTC.
        txtMyLocation.Text = ""
        nudLatDegree.Value = 0
        nudLatMinute.Value = 0
        lblLatNS.Text = "N"
        nudLongDegree.Value = 0
        NUDLongMinute.Value = 0
        lbllongEW.Text = "E"
        lblUTCSign.Text = "+"
        nudUTCHour.Value = 0
        nudUTCMinute.Value = 0
    End Sub
    '.........................................................................................
    '   Name:       ShowRecordNumber 
    '
    '   Type:       Private
    '
    '   Called by:  ShowPersonalList
    '               btnClear_Click
    '               
    '   Parameters: Row Index     
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Shows the record indicator and display "Records # total/index" 
    '                 
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             number           RowIndex          number is an integer the row index.
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub ShowRecordNumber(ByVal iRowIndex As Short)
        If iRowIndex < 0 Then
            lblRecordNumber.Text = "Records #: 0/0"
        Else
            ' This shows the 1-based position against the row count. ShowPersonalList passes index
            ' + 1, so the first of 3 rows reads "Records #: 1/3". With an empty list, passing 0
            ' also gives "0/0".
            lblRecordNumber.Text = "Records #: " & iRowIndex & "/" & gMyListView.Count
        End If
    End Sub
    '.........................................................................................
    '   Type:       Private
    '   Called by:  btnSavePersonList_Click
    '               btnDelete_Click
    '               
    '   Parameters: None       
    '               
    '   Returns:    Boolean
    '            
    '   Calls:      None
    '
    '   Description: Checks if my list location name is currently related to setup
    '
    '
    '
    '   Modification log:
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '.........................................................................................
    Private Function IsRelatedtoSetup(ByVal iRowIndex As Short) As Boolean
        ' This compares with the saved gSetupInfo, not the current combo choice. Only a location
        ' already saved as the active My List entry is protected from edits and deletion, and the
        ' match is by Name.
        If gSetupInfo.LocationSelection = Setup.LocationSelection.MyList And gSetupInfo.Location.City = gMyListView.Item(iRowIndex)("Name") Then
            Return True
        Else
            Return False
        End If

    End Function
    '.........................................................................................
    '   Type:       Private
    '   Called by:  NumericUpDownControl_KeyPress
    '               
    '   Parameters: char     
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Enabling only digits and numbers to be entered within Longitude,latitude, UTC hour
    '                and minutes fields.
    '
    '
    '   Bug Enhancement#: 
    '
    '   Arguments: Type                Name                Description
    '             char                   key             Key pressed
    '   
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Function IsNumericKeys(ByVal iKey As Char) As Boolean
        If Char.IsDigit(iKey) Or iKey = vbBack Or iKey = vbCr Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

#Region " Events "

    '.........................................................................................
    '   Name:       Handels MyBase.Load
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET     
    '               
    '   Returns:    None
    '            
    '   Calls:      InitControl()
    '               SetSetupCombo()
    '               ShowSetupInfo()
    '       
    '
    '   Description: Is called when form is first shown, excute the initialization 
    '                   process needed by the form when first shown.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub frmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form is hidden while its controls are created and filled, so the half-built
            ' screen is not drawn.
            Me.Visible = False
            InitControl()
            ' The combos are bound before ShowSetupInfo so that its SelectedValue assignments have
            ' items to match. Binding cmbCountry also raises its SelectedIndexChanged, which fills
            ' cmbCity for the first country in the list.
            SetSetupCombo()
            ShowSetupInfo(gSetupInfo)
            Me.Visible = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels MyBase.Closing
    '
    '   Type:       Private
    '
    '   Called by:  .NET
    '               When the Setup form is closing, the current setup info will
    '               be save.
    '               
    '   Parameters: .NET     
    '
    '   Returns:    None
    '            
    '   Calls:      SaveSetup
    '
    '   Description: Is called when user is closing the Setup form, so that the
    '                user wants to save the data. The method SaveSetup is called
    '                which will save the data.
    '
    '.........................................................................................
    Private Sub frmSetup_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Exceptions from SetSetupInfo, such as an incomplete location or out-of-order
            ' daylight saving dates, are shown here. e.Cancel is not touched, so the form still
            ' closes after the message and nothing is saved.
            SaveSetup()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels MyBase.Painting of pnlSetup
    '
    '   Type:       Private
    '
    '   Called by:  OS 
    '               
    '   Parameters: .NET     
    '
    '   Returns:    None
    '            
    '   Calls:      SetBackGround 
    '               SetBissmillah
    '
    '   Description: Ia called wnehever the Setup form needs to be repainted.
    '                Draws the setup form in its default or current configuration.
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub pnlSetup_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSetup.Paint
        Try
            ' Background and header are redrawn on every repaint of the setup panel, the same as
            ' on pnlPersonalList.
            Common.SetBackGround(e.Graphics, Common.gSize)
            Common.SetBissmillah(e.Graphics, Common.gSize)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels rbtCountry.CheckedChanged
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None 
    '
    '   Description: Is called when user choose to show the cities from the Default list 
    '                or from the my list.
    '               
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '   
    '.........................................................................................
    Private Sub rbtCountry_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCountry.CheckedChanged
        Try
            ' Both radio handlers run the same code, because either one changing state decides
            ' which combos are usable.
            cmbCountry.Enabled = rbtCountry.Checked
            cmbCity.Enabled = rbtCountry.Checked
            cmbMyList.Enabled = rbtMyList.Checked
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels rbtMyList.CheckedChanged
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called when user choose to show the cities from MyList .
    '               
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '   
    '.........................................................................................
    Private Sub rbtMyList_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtMyList.CheckedChanged
        Try
            cmbCountry.Enabled = rbtCountry.Checked
            cmbCity.Enabled = rbtCountry.Checked
            cmbMyList.Enabled = rbtMyList.Checked
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '........................................................................................
    '   Name:       Handels cmbCountry.SelectedIndexChanged
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET   
    '               
    '   Returns:    None
    '            
    '   Calls:      None 
    '
    '   Description: Is called when user change the country selected in the combo box.
    '                Re-loade the cities of the new selected country.
    '
    '   Modification log:
    '
    '   Modified by:    Date:       Bug#:   Short Desc:
    '
    '
    '........................................................................................
    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged
        Try
            ' The filter is rebuilt from the selected country name with every single quote
            ' doubled, as a quoted literal in a RowFilter expression requires; for example Cote
            ' d'Ivoire becomes Cote d''Ivoire. The sort on Name is what lets SetSetupInfo look up
            ' the selected city with Find.
            gCityDataView = New DataView(gCity.Tables("lkCity"), "CountryName='" & Replace(CStr(cmbCountry.SelectedValue), "'", "''") & "'", "Name", DataViewRowState.CurrentRows)
            With cmbCity
                .ValueMember = "Name"
                .DisplayMember = "Name"
                .DataSource = gCityDataView
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels chkDayLightTime.CheckedChanged
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      SetDaylightsaving
    '
    '   Description: Is called when user click on DayLightTime check box.
    '                Enable the date pickers for him to set the start and end date
    '                accordingly. Will call for the next method.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub chkDayLightTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDayLightTime.CheckedChanged
        Try
            dtpStartDate.Enabled = chkDayLightTime.Checked
            dtpEndDate.Enabled = chkDayLightTime.Checked
            If chkDayLightTime.Checked Then
                SetDaylightsaving()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnMyListLink.Click
    '
    '   Type:       Private
    '
    '   Called by:  User 
    '               
    '   Parameters: 
    '               
    '   Returns:    
    '            
    '   Calls:      None
    '
    '   Description: Is called if the user choose to edit/add items to his
    '                persoanl location database.
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '   
    '.........................................................................................
    Private Sub btnMyListLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMyListLink.Click
        Try
            ' Each visit to the personal list starts at the first row with no pending change.
            gIsPersonalListChange = False
            gPersonalListRowIndex = 0
            If gMyListView.Count > 0 Then
                ShowPersonalList(gPersonalListRowIndex)
            Else
                ClearPersonalList()
                ' With an empty list, 0 yields "Records #: 0/0".
                ShowRecordNumber(gPersonalListRowIndex)
            End If
            pnlSetup.Visible = False
            pnlPersonalList.Visible = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub
    '.........................................................................................
    '   Name:       Handels NumericUpDownControl.KeyPress
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to entre a number in the controls:
    '                nudFajrtwilightangle, nudAsrShadowLength, nudMaghribAdjustment
    '                nudIshaatwilightangle .
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub NumericUpDownControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudAsrShadowLength.KeyPress, nudFajrtwilightangle.KeyPress, nudIshaatwilightangle.KeyPress, nudMaghribAdjustment.KeyPress
        Try
            ' Only digits, Backspace and Enter reach these controls. Minus and decimal point are
            ' blocked, so typed values are whole and non-negative.
            e.Handled = Not IsNumericKeys(e.KeyChar)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblAsr.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblAsr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAsr.Click
        Try
            If lblAsr.BackColor.Equals(gSelectionColor) Then
                lblAsr.BackColor = gUnSelectionColor
            Else
                lblAsr.BackColor = gSelectionColor
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblAsr.KeyPress
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat by key press
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblAsr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblAsr.KeyPress
        Try
            ' The space key toggles the selection the same way a click does.
            If Asc(e.KeyChar) = &H20 Then
                If lblAsr.BackColor.Equals(gSelectionColor) Then
                    lblAsr.BackColor = gUnSelectionColor
                Else
                    lblAsr.BackColor = gSelectionColor
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblFjr.Click 
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblFjr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFjr.Click
        Try
            If lblFjr.BackColor.Equals(gSelectionColor) Then
                lblFjr.BackColor = gUnSelectionColor
            Else
                lblFjr.BackColor = gSelectionColor
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblFjr.KeyPress 
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat by key press
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblFjr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblFjr.KeyPress
        Try
            If Asc(e.KeyChar) = &H20 Then
                If lblFjr.BackColor.Equals(gSelectionColor) Then
                    lblFjr.BackColor = gUnSelectionColor
                Else
                    lblFjr.BackColor = gSelectionColor
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblIsh.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblIsh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIsh.Click
        Try
            If lblIsh.BackColor.Equals(gSelectionColor) Then
                lblIsh.BackColor = gUnSelectionColor
            Else
                lblIsh.BackColor = gSelectionColor
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblIsh.KeyPress 
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat by key press
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblIsh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblIsh.KeyPress
        Try
            If Asc(e.KeyChar) = &H20 Then
                If lblIsh.BackColor.Equals(gSelectionColor) Then
                    lblIsh.BackColor = gUnSelectionColor
                Else
                    lblIsh.BackColor = gSelectionColor
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblMag.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblMag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMag.Click
        Try
            If lblMag.BackColor.Equals(gSelectionColor) Then
                lblMag.BackColor = gUnSelectionColor
            Else
                lblMag.BackColor = gSelectionColor
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblMag.KeyPress 
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat by key press
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblMag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblMag.KeyPress
        Try
            If Asc(e.KeyChar) = &H20 Then
                If lblMag.BackColor.Equals(gSelectionColor) Then
                    lblMag.BackColor = gUnSelectionColor
                Else
                    lblMag.BackColor = gSelectionColor
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblZhr.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblZhr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblZhr.Click
        Try
            If lblZhr.BackColor.Equals(gSelectionColor) Then
                lblZhr.BackColor = gUnSelectionColor
            Else
                lblZhr.BackColor = gSelectionColor
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblZhr.KeyPress 
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select salat by key press
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblZhr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblZhr.KeyPress
        Try
            If Asc(e.KeyChar) = &H20 Then
                If lblZhr.BackColor.Equals(gSelectionColor) Then
                    lblZhr.BackColor = gUnSelectionColor
                Else
                    lblZhr.BackColor = gSelectionColor
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels chkNotify.CheckedChanged
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to select notify.
    '                Enable the user to select Athan.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub chkNotify_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNotify.CheckedChanged
        Try
            ' Athan follows Notify on every change, so Athan is never left on while Notify is off.
            chkAthan.Checked = chkNotify.Checked
            chkAthan.Enabled = chkNotify.Checked
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnSaveSetup.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      SaveSetup()
    '
    '   Description: Is called whenever the user want to save the setup information in the setup.dat file.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnSaveSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveSetup.Click
        Try
            SaveSetup()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnPreview.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      SetSetupInfo()
    '
    '   Description: Is called whenever the user wants to preview the current result of the setup.
    '                before saving. This will set the information of the user setup in the setup.dat file,
    '                which in tern will be used as gSetupInfo, once the user press the <Back> button.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            ' The preview is built from the controls without saving anything. A validation
            ' exception keeps the setup panel visible and shows the message.
            gPreviewSetupInfo = SetSetupInfo()
            pnlSetup.Visible = False
            pnlPersonalList.Visible = False
            pnlPreview.Visible = True
            ' Refresh forces an immediate Paint, which draws the schedule from the new
            ' gPreviewSetupInfo.
            pnlPreview.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnSetupBack.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user wants to close the form.
    '                Close the setup form.
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnSetupBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetupBack.Click
        Try
            ' Closing raises frmSetup_Closing, which offers to save any change.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels MyBase.Painting of pnlPersonalList
    '
    '   Type:       Private
    '
    '   Called by:  OS 
    '               
    '   Parameters: .NET     
    '
    '   Returns:    None
    '            
    '   Calls:      SetBackGround 
    '               SetBissmillah
    '
    '   Description: Ia called wnehever the PersonalList page needs to be repainted.
    '                Draws the PersonalList form in its default or current configuration.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub pnlPersonalList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlPersonalList.Paint
        Try
            Common.SetBackGround(e.Graphics, Common.gSize)
            Common.SetBissmillah(e.Graphics, Common.gSize)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnSavePersonList.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      
    '   Bug Enhancement#:
    '
    '   Description: Is called whenever the user is saving changes in the personal list.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnSavePersonList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavePersonList.Click
        Try

            ' A row needs a name because the name is the lookup key for Find, edits and deletion.
            If txtMyLocation.Text = "" Then
                '   Check if there is any data entried, if not show a message, in order not 
                '   to save the data.
                MessageBox.Show("Incomplete information, unable to save peronal list, try again...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' The name is the key. An unknown name adds a row and a known name edits that row, so
            ' this button never creates two rows with the same name.
            Dim TempIndex As Short = gMyListView.Find(txtMyLocation.Text)
            If TempIndex < 0 Then
                'not found so add a row to my list dataview
                Dim DRV As DataRowView = gMyListView.AddNew
                With DRV
                    'retrieve the location name
                    .Item("Name") = txtMyLocation.Text
                    'retrieve the latitude degrees, latitude minutes, latitude N/S sign
                    .Item("Latitude") = nudLatDegree.Value & "-" & nudLatMinute.Value & "-" & lblLatNS.Text
                    'retrieve the longitude degrees, longitude minutes, longitude E/W sign
                    .Item("Longitude") = nudLongDegree.Value & "-" & NUDLongMinute.Value & "-" & lbllongEW.Text
                    'retrieve the UTC sign, hour, minutes
                    .Item("UTC") = lblUTCSign.Text & Format(nudUTCHour.Value, "00") & ":" & Format(nudUTCMinute.Value, "00")
                    .EndEdit()

                End With
                ' The index is looked up again after EndEdit because the sorted view can place the
                ' new row anywhere, not only at the end.
                TempIndex = gMyListView.Find(txtMyLocation.Text)
                ShowPersonalList(TempIndex)
            Else
                'Add-Check if the personal location does not have a related data in the setup
                'to avoid corrapt or change in the saving data
                If Not IsRelatedtoSetup(TempIndex) Then
                    With gMyListView(TempIndex)
                        ' BeginEdit and EndEdit apply the four field changes as one edit of the
                        ' row.
                        .BeginEdit()
                        .Item("Name") = txtMyLocation.Text
                        .Item("Latitude") = nudLatDegree.Value & "-" & nudLatMinute.Value & "-" & lblLatNS.Text
                        .Item("Longitude") = nudLongDegree.Value & "-" & NUDLongMinute.Value & "-" & lbllongEW.Text
                        .Item("UTC") = lblUTCSign.Text & Format(nudUTCHour.Value, "00") & ":" & Format(nudUTCMinute.Value, "00")
                        .EndEdit()
                    End With
                    ShowPersonalList(TempIndex)
                Else
                    MessageBox.Show("Could not save record. Location name is currently related to setup." & vbCrLf & _
                                        "Make sure location name is not active before saving.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            End If
            ' This is reached only after an add or an allowed edit. The empty-name and refused
            ' cases exit before it, so Back writes the list only when something changed.
            gIsPersonalListChange = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnClear.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      ClearPersonalList()
    '
    '   Description: Is called whenever the user want to Clear all the Personal List Information.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try
            ClearPersonalList()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnDelete.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      ShowPersonalList()
    '               ClearPersonalList()
    '               ShowRecordNumber()
    '
    '   Description: Is called whenever the user wants to delete a record from the Personal List.
    '   Bug Enhancement#:
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If gMyListView.Count > 0 Then
                ' The row deleted is the one on screen. The location the saved setup uses is kept.
                If Not IsRelatedtoSetup(gPersonalListRowIndex) Then
                    ' After the deletion the same index points at the following row. When the last
                    ' row was removed the index steps back by one. When no rows remain, the fields
                    ' are cleared and "0/0" is shown.
                    gMyListView.Delete(gPersonalListRowIndex)
                    If gPersonalListRowIndex < gMyListView.Count Then
                        ShowPersonalList(gPersonalListRowIndex)
                    Else
                        If gPersonalListRowIndex > 0 Then
                            gPersonalListRowIndex -= 1
                            ShowPersonalList(gPersonalListRowIndex)
                        Else
                            ClearPersonalList()
                            ' Passing -1 shows "0/0" once the list is empty.
                            ShowRecordNumber(-1)
                        End If
                    End If
                    gIsPersonalListChange = True
                Else
                    MessageBox.Show("Could not delete record. Location name is currently related to setup." & vbCrLf & _
                                        "Make sure location name is not active before deleting.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnFind.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      ShowPersonalList()
    '               
    '
    '   Description: Is called whenever the user wants to look for a record in the Personal List.  
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Try
            Dim zsLocationName As String = InputBox("Eneter location name", Me.Text)
            If zsLocationName <> "" Then
                Dim TempIndex As Short = gMyListView.Find(zsLocationName)
                If TempIndex >= 0 Then
                    ShowPersonalList(TempIndex)
                Else
                    MessageBox.Show("No record fornd.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnNextRec.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      ShowPersonalList()
    '               
    '
    '   Description: Is called whenever the user wants to display the next record in the Personal List.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnNextRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNextRec.Click
        Try
            ' The bounds are checked inside ShowPersonalList, so stepping past the last row does
            ' nothing.
            ShowPersonalList(gPersonalListRowIndex + 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnPreviousRec.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      ShowPersonalList()
    '               
    '
    '   Description: Is called whenever the user wants to display the previous record in the Personal List.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnPreviousRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviousRec.Click
        Try
            ShowPersonalList(gPersonalListRowIndex - 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnLastRec.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      ShowPersonalList()
    '               
    '
    '   Description: Is called whenever the user wants to display the last record in the Personal List.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnLastRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLastRec.Click
        Try
            ' With an empty list this passes -1, which ShowPersonalList ignores.
            ShowPersonalList(gMyListView.Count - 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnFirstRec.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      ShowPersonalList()
    '               
    '
    '   Description: Is called whenever the user wants to display the first record in the Personal List.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnFirstRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFirstRec.Click
        Try
            ShowPersonalList(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnPersonalListBack.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      PersonalList.Save()
    '               
    '
    '   Description: Is called whenever the user wants to go back to the Setup form.
    '
    '   Modification log:
    '
    '   Modified by:    Date:               Bug#:       Short Desc:
    '
    '.........................................................................................
    Private Sub btnPersonalListBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPersonalListBack.Click
        Try
            ' The list is written and cmbMyList rebound only when a row was added, edited or
            ' deleted since the panel was opened. Rebinding lets the setup combo show those rows.
            If gIsPersonalListChange Then
                If PersonalList.Save(gMyListView) Then
                    With cmbMyList
                        .ValueMember = "Name"
                        .DisplayMember = "Name"
                        .DataSource = gMyListView
                    End With
                Else
                    MessageBox.Show("Unable to save changes successfully...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            End If
            pnlPersonalList.Visible = False
            pnlSetup.Visible = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels UpDownControl.KeyPress
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called whenever the user want to entre a number in the controls:
    '                Longitude, latitude, UTC hour and minutes fields.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub UpDownControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudLatMinute.KeyPress, NUDLongMinute.KeyPress, nudLongDegree.KeyPress, nudLatDegree.KeyPress, nudUTCHour.KeyPress, nudUTCMinute.KeyPress
        Try
            ' The coordinate and UTC fields use the same filter. Their sign or hemisphere comes
            ' from lblLatNS, lbllongEW and lblUTCSign instead.
            e.Handled = Not IsNumericKeys(e.KeyChar)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblLatNS.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called when user want to select Type of latitude from N (North hemisphere)
    '                to S(South hemisphere).
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblLatNS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLatNS.Click
        Try
            If lblLatNS.Text = "N" Then
                lblLatNS.Text = "S"
            Else
                lblLatNS.Text = "N"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblLatNS.KeyPress
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called when user want to select Type of latitude from N (North hemisphere)
    '                to S(South hemisphere)by key press.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblLatNS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblLatNS.KeyPress
        Try
            If Asc(e.KeyChar) = &H20 Then
                If lblLatNS.Text = "N" Then
                    lblLatNS.Text = "S"
                Else
                    lblLatNS.Text = "N"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lbllongEW.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called when user want to select Type of longitude from E (East hemisphere)
    '                to W(West hemisphere).
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lbllongEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbllongEW.Click
        Try
            If lbllongEW.Text = "E" Then
                lbllongEW.Text = "W"
            Else
                lbllongEW.Text = "E"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lbllongEW.KeyPress
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called when user want to select Type of longitude from E (East hemisphere)
    '                to W(West hemisphere) by key press.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lbllongEW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lbllongEW.KeyPress
        Try
            If Asc(e.KeyChar) = &H20 Then
                If lbllongEW.Text = "E" Then
                    lbllongEW.Text = "W"
                Else
                    lbllongEW.Text = "E"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblUTCSign.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called when user want to select Type of UTC greater then GMT
    '                or less than GMT, + for greather and - for less than.
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblUTCSign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUTCSign.Click
        Try
            If lblUTCSign.Text = "+" Then
                lblUTCSign.Text = "-"
            Else
                lblUTCSign.Text = "+"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels lblUTCSign.KeyPress
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None
    '
    '   Description: Is called when user want to select Type of UTC greater then GMT
    '                or less than GMT, + for greather and - for less than by key preess
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub lblUTCSign_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblUTCSign.KeyPress
        Try
            If Asc(e.KeyChar) = &H20 Then
                If lblUTCSign.Text = "+" Then
                    lblUTCSign.Text = "-"
                Else
                    lblUTCSign.Text = "+"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels pnlPreview.Paint
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      WriteDaySchedule 
    '               stampinfo
    '
    '   Description: Is called whenever the user want to see the Preview of the
    '                current setup output. Wich is done without writing the settings to the
    '                settings.dat.
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub pnlPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlPreview.Paint

        'Draws the preview using the gpreviewsetupinfo variable
        Try
            ' The schedule is drawn from gPreviewSetupInfo, the unsaved values captured by
            ' btnPreview_Click, not from gSetupInfo.
            Common.WriteDaySchedule(gPreviewSetupInfo, e, pnlPreview.Size)
            Common.StampInfo(gPreviewSetupInfo.Location, e, pnlPreview.Size)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '.........................................................................................
    '   Name:       Handels btnMessageBack.Click
    '
    '   Type:       Private
    '
    '   Called by:  .NET 
    '               
    '   Parameters: .NET    
    '               
    '   Returns:    None
    '            
    '   Calls:      None 
    '
    '   Description: Is called when user close the Preview form and go back to the
    '                regular form. 
    '
    '   Modification log:
    '
    '   Modified by:    Date:           Bug#:   Short Desc:
    '
    '
    '.........................................................................................
    Private Sub btnMessageBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMessageBack.Click
        Try
            ' This returns to the setup panel. gPreviewSetupInfo keeps the last previewed values
            ' until the next preview.
            pnlSetup.Visible = True
            pnlPersonalList.Visible = False
            pnlPreview.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
#End Region

End Class
