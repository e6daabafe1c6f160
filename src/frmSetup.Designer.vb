Partial Public Class frmSetup
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlSetup As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudMaghribAdjustment As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnMyListLink As System.Windows.Forms.Button
    Friend WithEvents cmbMyList As System.Windows.Forms.ComboBox
    Friend WithEvents nudIshaatwilightangle As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkNotify As System.Windows.Forms.CheckBox
    Friend WithEvents nudAsrShadowLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaveSetup As System.Windows.Forms.Button
    Friend WithEvents rbtMyList As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCountry As System.Windows.Forms.RadioButton
    Friend WithEvents nudFajrtwilightangle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkDayLightTime As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlPersonalList As System.Windows.Forms.Panel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblRecordNumber As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnLastRec As System.Windows.Forms.Button
    Friend WithEvents btnNextRec As System.Windows.Forms.Button
    Friend WithEvents btnPreviousRec As System.Windows.Forms.Button
    Friend WithEvents btnFirstRec As System.Windows.Forms.Button
    Friend WithEvents txtMyLocation As System.Windows.Forms.TextBox
    Friend WithEvents btnSavePersonList As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NUDLongMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnPersonalListBack As System.Windows.Forms.Button
    Friend WithEvents btnMessageBack As System.Windows.Forms.Button
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents nudLatMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLongDegree As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLatDegree As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUTCHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUTCMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSetupBack As System.Windows.Forms.Button
    Friend WithEvents chkAthan As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlSetup = New System.Windows.Forms.Panel
        Me.chkAthan = New System.Windows.Forms.CheckBox
        Me.btnSetupBack = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.cmbCity = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudMaghribAdjustment = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnMyListLink = New System.Windows.Forms.Button
        Me.cmbMyList = New System.Windows.Forms.ComboBox
        Me.nudIshaatwilightangle = New System.Windows.Forms.NumericUpDown
        Me.chkNotify = New System.Windows.Forms.CheckBox
        Me.nudAsrShadowLength = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbCountry = New System.Windows.Forms.ComboBox
        Me.btnSaveSetup = New System.Windows.Forms.Button
        Me.rbtMyList = New System.Windows.Forms.RadioButton
        Me.rbtCountry = New System.Windows.Forms.RadioButton
        Me.nudFajrtwilightangle = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkDayLightTime = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlPersonalList = New System.Windows.Forms.Panel
        Me.nudUTCMinute = New System.Windows.Forms.NumericUpDown
        Me.nudUTCHour = New System.Windows.Forms.NumericUpDown
        Me.btnClear = New System.Windows.Forms.Button
        Me.lblRecordNumber = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnFind = New System.Windows.Forms.Button
        Me.btnLastRec = New System.Windows.Forms.Button
        Me.btnNextRec = New System.Windows.Forms.Button
        Me.btnPreviousRec = New System.Windows.Forms.Button
        Me.btnFirstRec = New System.Windows.Forms.Button
        Me.txtMyLocation = New System.Windows.Forms.TextBox
        Me.btnSavePersonList = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.NUDLongMinute = New System.Windows.Forms.NumericUpDown
        Me.nudLatMinute = New System.Windows.Forms.NumericUpDown
        Me.nudLongDegree = New System.Windows.Forms.NumericUpDown
        Me.nudLatDegree = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnPersonalListBack = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlPreview = New System.Windows.Forms.Panel
        Me.btnMessageBack = New System.Windows.Forms.Button
        Me.pnlSetup.SuspendLayout()
        CType(Me.nudMaghribAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIshaatwilightangle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAsrShadowLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFajrtwilightangle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPersonalList.SuspendLayout()
        CType(Me.nudUTCMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUTCHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDLongMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLatMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLongDegree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLatDegree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSetup
        '
        Me.pnlSetup.Controls.Add(Me.chkAthan)
        Me.pnlSetup.Controls.Add(Me.btnSetupBack)
        Me.pnlSetup.Controls.Add(Me.btnPreview)
        Me.pnlSetup.Controls.Add(Me.Label12)
        Me.pnlSetup.Controls.Add(Me.lblStartDate)
        Me.pnlSetup.Controls.Add(Me.lblEndDate)
        Me.pnlSetup.Controls.Add(Me.cmbCity)
        Me.pnlSetup.Controls.Add(Me.Label14)
        Me.pnlSetup.Controls.Add(Me.nudMaghribAdjustment)
        Me.pnlSetup.Controls.Add(Me.Label13)
        Me.pnlSetup.Controls.Add(Me.btnMyListLink)
        Me.pnlSetup.Controls.Add(Me.cmbMyList)
        Me.pnlSetup.Controls.Add(Me.nudIshaatwilightangle)
        Me.pnlSetup.Controls.Add(Me.chkNotify)
        Me.pnlSetup.Controls.Add(Me.nudAsrShadowLength)
        Me.pnlSetup.Controls.Add(Me.Label9)
        Me.pnlSetup.Controls.Add(Me.cmbCountry)
        Me.pnlSetup.Controls.Add(Me.btnSaveSetup)
        Me.pnlSetup.Controls.Add(Me.rbtMyList)
        Me.pnlSetup.Controls.Add(Me.rbtCountry)
        Me.pnlSetup.Controls.Add(Me.nudFajrtwilightangle)
        Me.pnlSetup.Controls.Add(Me.Label5)
        Me.pnlSetup.Controls.Add(Me.Label2)
        Me.pnlSetup.Controls.Add(Me.chkDayLightTime)
        Me.pnlSetup.Controls.Add(Me.Label1)
        Me.pnlSetup.Location = New System.Drawing.Point(0, 0)
        Me.pnlSetup.Name = "pnlSetup"
        Me.pnlSetup.Size = New System.Drawing.Size(240, 320)
        Me.pnlSetup.TabIndex = 0
        '
        'chkAthan
        '
        Me.chkAthan.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.chkAthan.Location = New System.Drawing.Point(3, 260)
        Me.chkAthan.Name = "chkAthan"
        Me.chkAthan.Size = New System.Drawing.Size(52, 17)
        Me.chkAthan.TabIndex = 26
        Me.chkAthan.Text = "Athan"
        '
        'btnSetupBack
        '
        Me.btnSetupBack.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSetupBack.Location = New System.Drawing.Point(184, 264)
        Me.btnSetupBack.Name = "btnSetupBack"
        Me.btnSetupBack.Size = New System.Drawing.Size(56, 24)
        Me.btnSetupBack.TabIndex = 29
        Me.btnSetupBack.Text = "&Back"
        '
        'btnPreview
        '
        Me.btnPreview.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnPreview.Location = New System.Drawing.Point(64, 264)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(56, 24)
        Me.btnPreview.TabIndex = 27
        Me.btnPreview.Text = "&Preview"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Underline)
        Me.Label12.Location = New System.Drawing.Point(6, 222)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 15)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Start"
        '
        'lblStartDate
        '
        Me.lblStartDate.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.lblStartDate.Location = New System.Drawing.Point(40, 222)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(83, 15)
        Me.lblStartDate.TabIndex = 17
        Me.lblStartDate.Text = "StartDatePicker"
        '
        'lblEndDate
        '
        Me.lblEndDate.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.lblEndDate.Location = New System.Drawing.Point(151, 222)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(83, 15)
        Me.lblEndDate.TabIndex = 19
        Me.lblEndDate.Text = "StartDatePicker"
        '
        'cmbCity
        '
        Me.cmbCity.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.cmbCity.Location = New System.Drawing.Point(66, 62)
        Me.cmbCity.Name = "cmbCity"
        Me.cmbCity.Size = New System.Drawing.Size(142, 22)
        Me.cmbCity.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label14.Location = New System.Drawing.Point(3, 180)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 14)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "&Maghrib- Adjustment"
        '
        'nudMaghribAdjustment
        '
        Me.nudMaghribAdjustment.Location = New System.Drawing.Point(177, 174)
        Me.nudMaghribAdjustment.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudMaghribAdjustment.Name = "nudMaghribAdjustment"
        Me.nudMaghribAdjustment.Size = New System.Drawing.Size(56, 20)
        Me.nudMaghribAdjustment.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Underline)
        Me.Label13.Location = New System.Drawing.Point(125, 222)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 15)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "End"
        '
        'btnMyListLink
        '
        Me.btnMyListLink.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnMyListLink.Location = New System.Drawing.Point(209, 90)
        Me.btnMyListLink.Name = "btnMyListLink"
        Me.btnMyListLink.Size = New System.Drawing.Size(24, 16)
        Me.btnMyListLink.TabIndex = 6
        Me.btnMyListLink.Text = "..."
        '
        'cmbMyList
        '
        Me.cmbMyList.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.cmbMyList.Location = New System.Drawing.Point(66, 86)
        Me.cmbMyList.Name = "cmbMyList"
        Me.cmbMyList.Size = New System.Drawing.Size(142, 22)
        Me.cmbMyList.TabIndex = 5
        '
        'nudIshaatwilightangle
        '
        Me.nudIshaatwilightangle.Location = New System.Drawing.Point(177, 132)
        Me.nudIshaatwilightangle.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudIshaatwilightangle.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudIshaatwilightangle.Name = "nudIshaatwilightangle"
        Me.nudIshaatwilightangle.Size = New System.Drawing.Size(56, 20)
        Me.nudIshaatwilightangle.TabIndex = 10
        Me.nudIshaatwilightangle.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'chkNotify
        '
        Me.chkNotify.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.chkNotify.Location = New System.Drawing.Point(3, 242)
        Me.chkNotify.Name = "chkNotify"
        Me.chkNotify.Size = New System.Drawing.Size(70, 17)
        Me.chkNotify.TabIndex = 20
        Me.chkNotify.Text = "Notify On"
        '
        'nudAsrShadowLength
        '
        Me.nudAsrShadowLength.Location = New System.Drawing.Point(177, 153)
        Me.nudAsrShadowLength.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudAsrShadowLength.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAsrShadowLength.Name = "nudAsrShadowLength"
        Me.nudAsrShadowLength.Size = New System.Drawing.Size(56, 20)
        Me.nudAsrShadowLength.TabIndex = 12
        Me.nudAsrShadowLength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label9.Location = New System.Drawing.Point(3, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 14)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "&Ishaa-twilight angle"
        '
        'cmbCountry
        '
        Me.cmbCountry.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.cmbCountry.Location = New System.Drawing.Point(66, 39)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(142, 22)
        Me.cmbCountry.TabIndex = 1
        '
        'btnSaveSetup
        '
        Me.btnSaveSetup.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSaveSetup.Location = New System.Drawing.Point(124, 264)
        Me.btnSaveSetup.Name = "btnSaveSetup"
        Me.btnSaveSetup.Size = New System.Drawing.Size(56, 24)
        Me.btnSaveSetup.TabIndex = 28
        Me.btnSaveSetup.Text = "&Save"
        '
        'rbtMyList
        '
        Me.rbtMyList.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.rbtMyList.Location = New System.Drawing.Point(3, 88)
        Me.rbtMyList.Name = "rbtMyList"
        Me.rbtMyList.Size = New System.Drawing.Size(68, 20)
        Me.rbtMyList.TabIndex = 4
        Me.rbtMyList.Text = "My List"
        '
        'rbtCountry
        '
        Me.rbtCountry.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.rbtCountry.Location = New System.Drawing.Point(3, 41)
        Me.rbtCountry.Name = "rbtCountry"
        Me.rbtCountry.Size = New System.Drawing.Size(60, 20)
        Me.rbtCountry.TabIndex = 0
        Me.rbtCountry.Text = "&Country"
        '
        'nudFajrtwilightangle
        '
        Me.nudFajrtwilightangle.Location = New System.Drawing.Point(177, 111)
        Me.nudFajrtwilightangle.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudFajrtwilightangle.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudFajrtwilightangle.Name = "nudFajrtwilightangle"
        Me.nudFajrtwilightangle.Size = New System.Drawing.Size(56, 20)
        Me.nudFajrtwilightangle.TabIndex = 8
        Me.nudFajrtwilightangle.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(3, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 14)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "&Asr-Shadow lenght of an object"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(3, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "&Fajr-twilight angle"
        '
        'chkDayLightTime
        '
        Me.chkDayLightTime.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.chkDayLightTime.Location = New System.Drawing.Point(3, 203)
        Me.chkDayLightTime.Name = "chkDayLightTime"
        Me.chkDayLightTime.Size = New System.Drawing.Size(132, 17)
        Me.chkDayLightTime.TabIndex = 15
        Me.chkDayLightTime.Text = "&Daylight Saving Time"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(23, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "&City"
        '
        'pnlPersonalList
        '
        Me.pnlPersonalList.BackColor = System.Drawing.Color.White
        Me.pnlPersonalList.Controls.Add(Me.nudUTCMinute)
        Me.pnlPersonalList.Controls.Add(Me.nudUTCHour)
        Me.pnlPersonalList.Controls.Add(Me.btnClear)
        Me.pnlPersonalList.Controls.Add(Me.lblRecordNumber)
        Me.pnlPersonalList.Controls.Add(Me.btnDelete)
        Me.pnlPersonalList.Controls.Add(Me.btnFind)
        Me.pnlPersonalList.Controls.Add(Me.btnLastRec)
        Me.pnlPersonalList.Controls.Add(Me.btnNextRec)
        Me.pnlPersonalList.Controls.Add(Me.btnPreviousRec)
        Me.pnlPersonalList.Controls.Add(Me.btnFirstRec)
        Me.pnlPersonalList.Controls.Add(Me.txtMyLocation)
        Me.pnlPersonalList.Controls.Add(Me.btnSavePersonList)
        Me.pnlPersonalList.Controls.Add(Me.Label8)
        Me.pnlPersonalList.Controls.Add(Me.NUDLongMinute)
        Me.pnlPersonalList.Controls.Add(Me.nudLatMinute)
        Me.pnlPersonalList.Controls.Add(Me.nudLongDegree)
        Me.pnlPersonalList.Controls.Add(Me.nudLatDegree)
        Me.pnlPersonalList.Controls.Add(Me.Label7)
        Me.pnlPersonalList.Controls.Add(Me.Label10)
        Me.pnlPersonalList.Controls.Add(Me.btnPersonalListBack)
        Me.pnlPersonalList.Controls.Add(Me.Label6)
        Me.pnlPersonalList.Location = New System.Drawing.Point(0, 0)
        Me.pnlPersonalList.Name = "pnlPersonalList"
        Me.pnlPersonalList.Size = New System.Drawing.Size(240, 320)
        Me.pnlPersonalList.TabIndex = 1
        '
        'nudUTCMinute
        '
        Me.nudUTCMinute.Location = New System.Drawing.Point(176, 136)
        Me.nudUTCMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudUTCMinute.Name = "nudUTCMinute"
        Me.nudUTCMinute.Size = New System.Drawing.Size(56, 20)
        Me.nudUTCMinute.TabIndex = 13
        '
        'nudUTCHour
        '
        Me.nudUTCHour.Location = New System.Drawing.Point(112, 136)
        Me.nudUTCHour.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudUTCHour.Name = "nudUTCHour"
        Me.nudUTCHour.Size = New System.Drawing.Size(56, 20)
        Me.nudUTCHour.TabIndex = 12
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnClear.Location = New System.Drawing.Point(122, 174)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(52, 24)
        Me.btnClear.TabIndex = 16
        Me.btnClear.Text = "&Clear"
        '
        'lblRecordNumber
        '
        Me.lblRecordNumber.AutoSize = True
        Me.lblRecordNumber.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRecordNumber.Location = New System.Drawing.Point(7, 272)
        Me.lblRecordNumber.Name = "lblRecordNumber"
        Me.lblRecordNumber.Size = New System.Drawing.Size(69, 16)
        Me.lblRecordNumber.TabIndex = 3
        Me.lblRecordNumber.Text = "Record #: 0/0"
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnDelete.Location = New System.Drawing.Point(65, 174)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(52, 24)
        Me.btnDelete.TabIndex = 15
        Me.btnDelete.Text = "&Delete"
        '
        'btnFind
        '
        Me.btnFind.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnFind.Location = New System.Drawing.Point(179, 174)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(52, 24)
        Me.btnFind.TabIndex = 17
        Me.btnFind.Text = "&Find"
        '
        'btnLastRec
        '
        Me.btnLastRec.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnLastRec.Location = New System.Drawing.Point(173, 202)
        Me.btnLastRec.Name = "btnLastRec"
        Me.btnLastRec.Size = New System.Drawing.Size(52, 24)
        Me.btnLastRec.TabIndex = 21
        Me.btnLastRec.Text = ">>"
        '
        'btnNextRec
        '
        Me.btnNextRec.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnNextRec.Location = New System.Drawing.Point(120, 202)
        Me.btnNextRec.Name = "btnNextRec"
        Me.btnNextRec.Size = New System.Drawing.Size(52, 24)
        Me.btnNextRec.TabIndex = 20
        Me.btnNextRec.Text = ">"
        '
        'btnPreviousRec
        '
        Me.btnPreviousRec.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnPreviousRec.Location = New System.Drawing.Point(67, 202)
        Me.btnPreviousRec.Name = "btnPreviousRec"
        Me.btnPreviousRec.Size = New System.Drawing.Size(52, 24)
        Me.btnPreviousRec.TabIndex = 19
        Me.btnPreviousRec.Text = "<"
        '
        'btnFirstRec
        '
        Me.btnFirstRec.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnFirstRec.Location = New System.Drawing.Point(14, 202)
        Me.btnFirstRec.Name = "btnFirstRec"
        Me.btnFirstRec.Size = New System.Drawing.Size(52, 24)
        Me.btnFirstRec.TabIndex = 18
        Me.btnFirstRec.Text = "<<"
        '
        'txtMyLocation
        '
        Me.txtMyLocation.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.txtMyLocation.Location = New System.Drawing.Point(64, 61)
        Me.txtMyLocation.MaxLength = 32
        Me.txtMyLocation.Name = "txtMyLocation"
        Me.txtMyLocation.Size = New System.Drawing.Size(168, 20)
        Me.txtMyLocation.TabIndex = 1
        Me.txtMyLocation.Text = ""
        '
        'btnSavePersonList
        '
        Me.btnSavePersonList.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSavePersonList.Location = New System.Drawing.Point(8, 174)
        Me.btnSavePersonList.Name = "btnSavePersonList"
        Me.btnSavePersonList.Size = New System.Drawing.Size(52, 24)
        Me.btnSavePersonList.TabIndex = 14
        Me.btnSavePersonList.Text = "&Save"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label8.Location = New System.Drawing.Point(7, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 15)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "&UTC/GMT"
        '
        'NUDLongMinute
        '
        Me.NUDLongMinute.Location = New System.Drawing.Point(176, 112)
        Me.NUDLongMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NUDLongMinute.Name = "NUDLongMinute"
        Me.NUDLongMinute.Size = New System.Drawing.Size(56, 20)
        Me.NUDLongMinute.TabIndex = 9
        '
        'nudLatMinute
        '
        Me.nudLatMinute.Location = New System.Drawing.Point(176, 88)
        Me.nudLatMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudLatMinute.Name = "nudLatMinute"
        Me.nudLatMinute.Size = New System.Drawing.Size(56, 20)
        Me.nudLatMinute.TabIndex = 5
        '
        'nudLongDegree
        '
        Me.nudLongDegree.Location = New System.Drawing.Point(112, 112)
        Me.nudLongDegree.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nudLongDegree.Name = "nudLongDegree"
        Me.nudLongDegree.Size = New System.Drawing.Size(56, 20)
        Me.nudLongDegree.TabIndex = 8
        '
        'nudLatDegree
        '
        Me.nudLatDegree.Location = New System.Drawing.Point(112, 88)
        Me.nudLatDegree.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.nudLatDegree.Name = "nudLatDegree"
        Me.nudLatDegree.Size = New System.Drawing.Size(56, 20)
        Me.nudLatDegree.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(7, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "&Longitude"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label10.Location = New System.Drawing.Point(8, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "&Location"
        '
        'btnPersonalListBack
        '
        Me.btnPersonalListBack.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnPersonalListBack.Location = New System.Drawing.Point(184, 264)
        Me.btnPersonalListBack.Name = "btnPersonalListBack"
        Me.btnPersonalListBack.Size = New System.Drawing.Size(52, 24)
        Me.btnPersonalListBack.TabIndex = 22
        Me.btnPersonalListBack.Text = "&Back"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.Label6.Location = New System.Drawing.Point(7, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 15)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "&Latitude"
        '
        'pnlPreview
        '
        Me.pnlPreview.BackColor = System.Drawing.Color.White
        Me.pnlPreview.Controls.Add(Me.btnMessageBack)
        Me.pnlPreview.Location = New System.Drawing.Point(0, 0)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(240, 320)
        Me.pnlPreview.TabIndex = 2
        '
        'btnMessageBack
        '
        Me.btnMessageBack.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnMessageBack.Location = New System.Drawing.Point(184, 264)
        Me.btnMessageBack.Name = "btnMessageBack"
        Me.btnMessageBack.Size = New System.Drawing.Size(52, 24)
        Me.btnMessageBack.TabIndex = 0
        Me.btnMessageBack.Text = "&Back"
        '
        'frmSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(239, 295)
        Me.Controls.Add(Me.pnlSetup)
        Me.Controls.Add(Me.pnlPersonalList)
        Me.Controls.Add(Me.pnlPreview)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup"
        Me.pnlSetup.ResumeLayout(False)
        CType(Me.nudMaghribAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIshaatwilightangle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAsrShadowLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFajrtwilightangle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPersonalList.ResumeLayout(False)
        CType(Me.nudUTCMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUTCHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDLongMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLatMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLongDegree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLatDegree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPreview.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents dtpStartDate As New DateTimePicker
    Private WithEvents dtpEndDate As New DateTimePicker
    Private WithEvents lblIsh As New ClickableLabel
    Private WithEvents lblMag As New ClickableLabel
    Private WithEvents lblAsr As New ClickableLabel
    Private WithEvents lblZhr As New ClickableLabel
    Private WithEvents lblFjr As New ClickableLabel
    Private WithEvents lblLatNS As New ClickableLabel
    Private WithEvents lbllongEW As New ClickableLabel
    Private WithEvents lblUTCSign As New ClickableLabel

End Class
