Option Explicit On 
Option Strict On
Imports System.Resources
Public Class frmQuickReference
#Region "Initialize Controls"
    ''' <summary>
    ''' Sets the window chrome and lays out the tab control, tree, topic text box and message panel
    ''' from the shared global size. It is called only from the Load handler, so it runs once before
    ''' the form is first shown.
    ''' </summary>
    Private Sub InitControl()
        ' Reads the icon from an embedded manifest resource resolved against this type's
        ' namespace. If the resource is missing, the stream is Nothing and the Icon constructor
        ' throws. The Load handler catches that, and none of the later layout lines run.
        Me.Icon = New Icon((Me.GetType).Assembly.GetManifestResourceStream(Me.GetType, "SalatAlmanac.ico"))
        Me.Text = "Quick Reference"
        ' The form takes the shared global size, so Me.Width normally equals gSize.Width in the
        ' lines below and the computed left edge is 0. For example, with width 240: 240 / 2 - 240
        ' / 2 = 0.
        Me.Size = SalatAlmanac.Common.gSize
        Me.BackColor = Color.White
        ' With maximize and minimize turned off, the close box is the only caption button, so the
        ' fixed layout computed here is never stretched by maximizing.
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ControlBox = True
        ' The tab control spans the full global width and is 25 pixels shorter than the global
        ' height. The division yields a Double, so CInt is needed to build the Rectangle.
        tabQuickReference.Bounds = New Rectangle(CInt(Me.Width / 2 - SalatAlmanac.Common.gSize.Width / 2), 0, SalatAlmanac.Common.gSize.Width, SalatAlmanac.Common.gSize.Height - 25)
        ' The tree and the topic text box get identical bounds, 10 pixels narrower and 50 pixels
        ' shorter than the global size, so either fills the same area inside the tab control.
        tvQuickReference.Bounds = New Rectangle(CInt(Me.Width / 2 - SalatAlmanac.Common.gSize.Width / 2), 0, SalatAlmanac.Common.gSize.Width - 10, SalatAlmanac.Common.gSize.Height - 50)
        txtQuickReference.Bounds = New Rectangle(CInt(Me.Width / 2 - SalatAlmanac.Common.gSize.Width / 2), 0, SalatAlmanac.Common.gSize.Width - 10, SalatAlmanac.Common.gSize.Height - 50)
        ' The panel starts 2 pixels from the top and is as tall as the full global size. The Paint
        ' handler places its text at fractions of this height, so changing it moves the title and
        ' version lines.
        pnlMessage.Bounds = New Rectangle(CInt(Me.Width / 2 - SalatAlmanac.Common.gSize.Width / 2), 0 + 2, SalatAlmanac.Common.gSize.Width - 10, SalatAlmanac.Common.gSize.Height)
        tvQuickReference.ForeColor = Color.Navy
        ' Expanding by index assumes at least two root nodes. With fewer, Nodes(1) throws
        ' ArgumentOutOfRangeException, which the Load handler reports, and txtAbout is then left
        ' unfilled.
        tvQuickReference.Nodes(0).Expand()
        tvQuickReference.Nodes(1).Expand()
        ' The About page shows the same shared description that the "About Salat Calculator" topic
        ' appends below.
        txtAbout.Text = SalatAlmanac.Common.Description

    End Sub
#End Region

#Region "Tree View Quick Reference"
    ''' <summary>
    ''' Runs on every node selection. The text is reset to the node caption in upper case as a
    ''' heading, and a body is appended by matching the caption against the Case strings. A caption
    ''' with no matching Case, such as a branch heading without its own text, leaves only the
    ''' heading. The second tab page is then selected.
    ''' </summary>
    Private Sub tvQuickReference_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvQuickReference.AfterSelect
        Try
            ' Plain assignment discards the previous topic before the body is appended with &=.
            ' For example, "Main Screen" starts the text as "MAIN SCREEN" followed by a line
            ' break.
            txtQuickReference.Text = e.Node.Text.ToUpper & ControlChars.NewLine
            ' The Case strings must equal the tree node captions exactly. If a node is renamed in
            ' the tree but its Case is not updated, that node shows only its heading.
            Select Case e.Node.Text
                Case "About Salat Calculator"
                    txtQuickReference.Text &= SalatAlmanac.Common.Description
                Case "Main Screen"
                    ' Space(5) indents the opening paragraph. The two-digit numbering keeps items
                    ' 01 to 10 aligned in the list.
                    txtQuickReference.Text &= Space(5) & "Main Screen contains links of following functionalities:" & ControlChars.NewLine & ControlChars.NewLine & _
                    "01.) Setup" & ControlChars.NewLine & "02.) Allah Names" & ControlChars.NewLine & "03.) Next Schedule" & ControlChars.NewLine & _
                    "04.) Day Schedule" & ControlChars.NewLine & "05.) Monthly Schedule" & ControlChars.NewLine & "06.) Fasting Schedule" & ControlChars.NewLine & _
                    "07.) Qibla Direction" & ControlChars.NewLine & "08.) About" & ControlChars.NewLine & "09.) Help" & ControlChars.NewLine & "10.) Exit" & ControlChars.NewLine & ControlChars.NewLine
                Case "Allah Names"
                    ' Each ControlChars.NewLine followed by Space(5) starts a new indented
                    ' paragraph within the same topic.
                    txtQuickReference.Text &= Space(5) & "You can read beautiful Names of Allah (listed in Holy Quran) and there " & _
                    "meanings.  Names will be appeared in both Arabic and roman. " & ControlChars.NewLine & Space(5) & _
                    "Click ‘Allah Names’ Button in main screen to read Allah Names. You can use navigator bar or auto appearance mode to read Allah Names." & _
                    ControlChars.NewLine & Space(5) & "Auto appearance mode can be set by clicking 'Start' button, in this way Allah Names appeared in sequential order after every one second." & ControlChars.NewLine & Space(5) & "Navigate forward by clicking ‘>’ and backward by clicking ‘<’, jump to first Name by clicking ‘<<’ (if pointer is at first Name then nothing happen) " & _
                    "and last Name by clicking ‘>>’ (if pointer is at last Name then nothing happen). Stop auto appearance mode by clicking ‘Stop’ button."
                Case "Setup"
                    txtQuickReference.Text &= Space(5) & "After installing Salat Calculator you have to first enter setup information."
                Case "Location"
                    ' A double NewLine puts a blank line between the two numbered ways of choosing
                    ' a location.
                    txtQuickReference.Text &= Space(5) & "Set your location of which Salat and fast timing or Qibla direction has to be calculated. You can use following two ways to set location:" & ControlChars.NewLine & ControlChars.NewLine & _
                    "1.) Default List:" & ControlChars.NewLine & Space(5) & "You can select country and city from default list that contain more then 450 cities of more then 190 countries. If you do not find your location then select " & _
                    "closet city from your location." & ControlChars.NewLine & Space(5) & "To select Country/City from Default List, First make sure ‘Country’ radial option button has been Selected then select 'Country' from country combo box and 'City' from city combo box, e.g. Country {USA} and City {Los Angles}." & ControlChars.NewLine & ControlChars.NewLine & _
                    "2.) My List:" & ControlChars.NewLine & Space(5) & "If you do not find your country/city from default list or you want more precise timings of Salat of your location then you can make your own list. To make your list, you have to know about latitude, longitude and time zone of your location." & ControlChars.NewLine & Space(5) & "To select location from My List, first make sure ‘My List’ radial option button has been selected then select location from ‘My List’ combo box."
                Case "Salat Setting"
                    ' The ranges quoted here are only text: twilight 10 to 20, Asr shadow factor 1
                    ' to 2, Maghrib adjustment 0 to 30 minutes. Nothing in this form checks them
                    ' against the setup controls, so they must be kept in step by hand.
                    txtQuickReference.Text &= Space(5) & "You can set appropriate twilight angle for Fajr and Ishaa Salat according to the local setting by clicking Up/Down controls for Fajr and Ishaa Salat. Default twilight angle value for both Salat is 18, while you can set twilight angle from 10 to 20." & ControlChars.NewLine & Space(5) & "You can also set length of the shadow cast by an object for Asr Salat by clicking Asr ‘Up/Down’ control. Default value is 1 (length of the shadow), while minimum value is also 1 (length of the shadow) and maximum value is 2 (length of the shadow).  " & ControlChars.NewLine & Space(5) & "You can also adjust timing (in minutes) of Maghrib Salat by clicking Maghrib Up/Down control. Default value of Maghrib adjustment is 0 and maximum value is 30 minutes."
                Case "My List"
                    ' Tab characters separate each example field name from its value. How they
                    ' line up depends on the text box's tab stops.
                    txtQuickReference.Text &= Space(5) & "Click My List link button from setup form to open My List form. You can view previously entered records through navigating bar or through find functionality. To entered new record, enter location name, latitude (##° ##'), longitude (##°##') and Time Zone(+/- ##:##) and click ‘Save’ button, record will be added to the list. If you want to update record you have to first navigate to that record then make changes and then click ‘Save’ button. Similarly to delete record, first navigate to that record then click ‘Delete’ Button. To clear form click ‘Clear’, to go back to setup form click ‘Back’ button. Following is the example how to enter new record:" & ControlChars.NewLine & Space(5) & "My Location" & ControlChars.Tab & "-> Los angles " & ControlChars.NewLine & Space(5) & "Latitude" & ControlChars.Tab & "-> 34°3’N" & ControlChars.NewLine & Space(5) & "Longitude " & ControlChars.Tab & "-> 118°12’W" & ControlChars.NewLine & Space(5) & "Time Zone " & ControlChars.Tab & "-> -08:00" & ControlChars.NewLine
                Case "DayLight Saving Time"
                    txtQuickReference.Text &= Space(5) & "Some countries observed day light saving time; this is achieved by advancing the clock one hour. Day light saving time can be applied by checking ‘DayLight Saving Time’ check box and selecting start and end date from respective combo boxes. In this way Salat timings has been adjusted accordingly."
                Case "Notify Me"
                    txtQuickReference.Text &= Space(5) & "Salat Calculator can remind you due Salat if you check ‘Notify Me’ check box and setting Salat on which you want to notify."
                Case "Preview"
                    txtQuickReference.Text &= Space(5) & "You can view Salat timings of current day without saving changes made in setup form."
                Case "Save"
                    txtQuickReference.Text &= Space(5) & "Save changes made in the setup form by clicking ‘Save’ button, message will be appeared ‘Do you want to save the changes?’, if click ‘Yes’ setup information will be saved, if click ‘No’ setup information will not be saved."
                Case "Back"
                    txtQuickReference.Text &= Space(5) & "Go back to main screen from setup form by clicking ‘Back’ button."
                Case "Next Schedule"
                    txtQuickReference.Text &= Space(5) & "Get next schedule Salat time of day on the basis of information saved in setup. Go back to main screen from next schedule form by clicking back button."
                Case "Day Schedule"
                    txtQuickReference.Text &= Space(5) & "Get timings of all Salat for current day on the basis of information saved in setup. Go back to main screen from day schedule form by clicking back button."
                Case "Monthly Schedule"
                    txtQuickReference.Text &= Space(5) & "Get timings of all Salat for complete month on the basis of information saved in setup. On selecting month from month combo box sheet will be filled with timings of all five prayers in day order. Go back to main screen from monthly schedule form by clicking back button."
                Case "Fasting Schedule"
                    txtQuickReference.Text &= Space(5) & "Get timings of start (Imsaak) and break (Iftaar) of fast for a day on the basis of information saved in setup. Go back to main screen from fasting schedule form by clicking back button."
                Case "Qibla Direction"
                    txtQuickReference.Text &= Space(5) & "Get graphical and numerical direction (geographical) of Qibla from your location. Information given is based on location entered in setup. Reading is shown in compass bearing (0°-360°) from north rather than +/-. Go back to main screen from Qibla Direction by clicking back button."
                Case "Quick Reference"
                    txtQuickReference.Text &= Space(5) & "Provide information about how to configure and operate Salat Almanac application and also give brief information about basic issues regarding Salat and fasting."
                Case "Exit"
                    txtQuickReference.Text &= Space(5) & "Close application and release all resources. You can exit from application by clicking ‘Exit’ button on main screen"
                Case "About Salat"
                    ' The prayer names are padded with spaces so their colons line up. This
                    ' alignment only holds when the text box uses a monospaced font.
                    txtQuickReference.Text &= Space(5) & "The five Islamic prayers are named Fajr, Zuhr, Asr, Maghrib and Ishaa. The timing of these five prayers varies from place to place and from day to day. It is obligatory for Muslims to perform these prayers at the correct time." & ControlChars.NewLine & ControlChars.NewLine & Space(5) & _
                    "FAJR    : Starts with the dawn or morning twilight. Fajr ends just before sunrise." & ControlChars.NewLine & ControlChars.NewLine & Space(5) & _
                    "ZUHR    : Begins after midday when the trailing limb of the sun has passed the meridian. Zuhr ends at the start of Asr time." & ControlChars.NewLine & ControlChars.NewLine & Space(5) & _
                    "ASR     : The timing of ASR depends on the length of the shadow cast by an object. " & ControlChars.NewLine & _
                    "According to the Shafi School of jurisprudence, Asr begins when the length of the shadow of an object exceeds the length of the object. " & ControlChars.NewLine & _
                    "According to the Hanafi School of jurisprudence, Asr begins when the length of the shadow exceeds TWICE the length of the object." & ControlChars.NewLine & ControlChars.NewLine & Space(5) & _
                    "MAGHRIB : Begins at sunset and ends at the start of isha." & ControlChars.NewLine & ControlChars.NewLine & Space(5) & _
                    "ISHAA   : Starts after dusk when the evening twilight disappears."
                Case "About Persisting Twilight"
                    ' Lists four methods. Each has its own topic further down, whose Case string
                    ' ("Nearest latitude" and so on) must match the corresponding child node
                    ' caption.
                    txtQuickReference.Text &= Space(5) & "At extreme latitudes the twilight may persist between sunset and the next sunrise for certain months of the year. In these months the sun does not go below the horizon by a sufficient amount to abolish twilight. Hence there is no true night. Under these circumstances, Fajr and Isha times may be calculated using one of four agreed principles " & ControlChars.NewLine & ControlChars.NewLine & _
                    "1.) Nearest latitude (Aqrab Al-Balad)" & ControlChars.NewLine & _
                    "2.) Nearest day (Aqrab Al-Ayyam) " & ControlChars.NewLine & _
                    "3.) Middle of night (Nisf Al-Lail)" & ControlChars.NewLine & _
                    "4.) One seventh of night (Sube Al-Lail)" & ControlChars.NewLine & ControlChars.NewLine & _
                    "-Dr. Jane Doe, 1996/1997 "
                Case "Nearest latitude"
                    txtQuickReference.Text &= Space(5) & "(Aqrab Al-Balad)- Add the interval between sunset and Ishaa for a location on latitude 48 degrees to the local sunset time to obtain time for local Ishaa. Similarly the interval between Fajr and sunrise for a location on latitude 48 degrees is subtracted from local sunrise to obtain local Fajr time."
                Case "Nearest day"
                    txtQuickReference.Text &= Space(5) & "(Aqrab Al-Ayyam) - use Fajr and Ishaa times from the last day when it was possible to calculate these times in the normal way for that location."
                Case "Middle of night"
                    txtQuickReference.Text &= Space(5) & "(Nisf Al-Lail) - split interval between sunrise and sunset into two halves. Isha is offered before the midpoint (e.g. 15 minutes before) and Fajr is offered after the midpoint."
                Case "One seventh of night"
                    ' Worked example of the rule described: sunset at 21:00 and sunrise at 04:00
                    ' give 7 hours, so each segment is 1 hour, Ishaa falls at 22:00 and Fajr at
                    ' 03:00.
                    txtQuickReference.Text &= Space(5) & "(Sube Al-Lail) - split interval between sunset and sunrise into seven segments. Ishaa is offered after the first segment and Fajr is offered after the sixth segment."
                Case "About Fasting"
                    ' Space(10) indents each explanation twice as deep as the paragraph indent, so
                    ' it sits under its IMSAAK or IFTAAR heading.
                    txtQuickReference.Text &= Space(5) & "It is obligatory for Muslims to take fast in the month of Ramadan." & ControlChars.NewLine & ControlChars.NewLine & Space(5) & _
                    "IMSAAK:" & ControlChars.NewLine & Space(10) & _
                    "Stop eating by this time." & ControlChars.NewLine & Space(5) & _
                    "IFTAAR:" & ControlChars.NewLine & Space(10) & _
                    "Break fast immediately at Maghrib"
            End Select
            ' The tab change comes after the text is built, so the page that opens already holds
            ' the new topic. It also runs for captions that matched no Case.
            tabQuickReference.SelectedIndex = 1
        Catch ex As Exception
            ' Any failure while building the text is shown to the user rather than propagated. The
            ' text box may then hold only the heading.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
#End Region

#Region "Panel Paint"
    Private Sub pnlMessage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMessage.Paint
        ' Font sizes come from shared constants. These constructors sit outside the Try, so a
        ' failure here propagates out of the Paint handler.
        Dim tFont As New Font(SalatAlmanac.Common.ENGLISH_FONT, SalatAlmanac.Common.HEADER, FontStyle.Bold)
        Dim vFont As New Font(SalatAlmanac.Common.ENGLISH_FONT, SalatAlmanac.Common.SUB_HEADER, FontStyle.Bold)
        Dim cFont As New Font(SalatAlmanac.Common.ENGLISH_FONT, SalatAlmanac.Common.NORMAL, FontStyle.Italic)
        Try
            ' The background is drawn first so the later image and text appear on top of it. The
            ' panel size is passed here, but the bismillah call uses the global size.
            SalatAlmanac.Common.SetBackGround(e.Graphics, pnlMessage.Size)
            SalatAlmanac.Common.SetBissmillah(e.Graphics, SalatAlmanac.Common.gSize)
            ' The title is the trial name when the trial flag is set. Otherwise it is the form's
            ' Name property, not its caption text.
            If SalatAlmanac.Common.gIsTrialVersion Then
                ' The title is placed at one sixth of the panel height. For example, a 300-pixel
                ' panel puts it at 50, passed as Single through CSng.
                SalatAlmanac.Common.WriteString(SalatAlmanac.Common.TrialName, tFont, pnlMessage.Width, CSng(pnlMessage.Height / 6), e.Graphics)
            Else
                SalatAlmanac.Common.WriteString(Me.Name, tFont, pnlMessage.Width, CSng(pnlMessage.Height / 6), e.Graphics)
            End If
            SalatAlmanac.Common.WriteString("Version " & SalatAlmanac.Common.Version, vFont, pnlMessage.Size, New Point(5, CInt(pnlMessage.Height / 1.5)), e.Graphics)
            SalatAlmanac.Common.WriteString(SalatAlmanac.Common.Copyright, cFont, pnlMessage.Size, New Point(5, CInt(pnlMessage.Height / 1.5 + 20)), e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        ' The fonts are disposed after the Try/Catch. Because drawing errors are caught above,
        ' they are released even when drawing fails.
        tFont.Dispose()
        vFont.Dispose()
        cFont.Dispose()
    End Sub
#End Region

#Region "Form Load"
    ''' <summary>
    ''' Delegates all setup to InitControl. If it throws, the error is shown and the form still
    ''' opens, with any settings after the failing line not applied.
    ''' </summary>
    Private Sub frmQuickReference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            InitControl()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
#End Region

End Class
