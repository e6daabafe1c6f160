Public Module Common
#Region "Constants ..."
    'I prefer to initialize all constants with Underscores for all
    ' uppercase letters,
    ' i.e. INSTALLATION_DATE

    Public Const PRODUCT_ID As String = "INVESS1E"
    ''' <summary>
    ''' Stored installation dates equal to this value mean "not yet installed"; the license code
    ''' below then records today's date instead.
    ''' </summary>
    Public Const INSTALLATION_DATE As Date = #9/17/2003#
    Public Const ONE_SECOND As Short = 1000
    Public Const ENGLISH_FONT As String = "Times New Roman"
    Public Const ARABIC_FONT As String = "Courier New"
    Public Const LS As Short = 12 'Line Spacing of the sub header

    'Line separator used with Split function
    Public Const CR As Char = "|"c
    Public Const HEADER As Integer = 14
    Public Const SUB_HEADER As Integer = 12
    Public Const SUB_SUB_HEADER As Integer = 9
    Public Const NORMAL As Integer = 8
#End Region

#Region "Transfer Objects..."

    'These are shared objects to be transfered
    Public gBissmillah_Image As Bitmap
    Public gKhana_e_Kaba_Image As Bitmap
    Public gAllahNameRow As Short = 1
    Public Const ATHAN As String = "\ATHAN.WAV"

#End Region

#Region "Trial Software..."
    'Trial software Validation
    'The variables should be Global (Shared) constants
    Private Const TRIAL_PERIOD As Short = 1
    Public gInstallationDate As DateTime  ' The date when user launched application
    Public gIsTrialVersion As Boolean   'Flag for Trial Version

#End Region

#Region "Introduce Global Constants as Sub here ..."

    ''' <summary>
    ''' This is the reference layout size passed to SetBissmillah.
    ''' </summary>
    Public gSize As New Size(245, 320)

    Public ReadOnly Property CodeBase() As String
        Get
            Return System.IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly().Location)
        End Get
    End Property
    '
    Public ReadOnly Property TrialName() As String
        Get
            Dim iBuf As String
            iBuf = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
            iBuf = iBuf + " [Trial]"
            Return iBuf
        End Get
    End Property
    '
    Public ReadOnly Property AppName() As String
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
        End Get
    End Property


    '
    Public ReadOnly Property Version() As String
        Get
            Dim iBuf As String
            ' Only Major and Minor are used, so build and revision never appear.
            iBuf = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major.ToString()
            iBuf = iBuf + "."
            iBuf = iBuf + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor.ToString()
            Return iBuf
        End Get
    End Property
    '
    Public ReadOnly Property CultureInfo() As String
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly().GetName().CultureInfo.EnglishName
        End Get
    End Property
    '
    Public ReadOnly Property PromotionMessage() As String
        Get
            Return "This is promotion version of Salat Almanac 1.1 |for Pocket PC. You are free to distribute it."
        End Get
    End Property
    '
    Public ReadOnly Property Copyright() As String
        Get
            Return "Copyright© MidaNor Technology Corporation |2004-2005. All rights reserved"
        End Get
    End Property
    '
    Public ReadOnly Property TradeMark() As String
        Get
            Return "PelbeDex® is a registered trademark of |MidaNor Technology Corporation"
        End Get
    End Property

    Public ReadOnly Property Company() As String
        Get
            Return "MidaNor Technology Corp."
        End Get
    End Property

    '
    Public ReadOnly Property Description() As String
        Get
            Return "Thank you for using Salat Almanac. The determination of Salat, Fast " +
            "times and Qibla direction is a difficult and lengthy process. We try our best " +
            "to calculate Salat, Fast timings and Qibla direction as precise as possible. " +
            "We appreciate your comments and suggestion to make this application accurate and " +
            "user friendly, For any question or sugestion please feel free to contact us at: " +
            "comments@pritavex.net."
        End Get
    End Property
    '
    Public ReadOnly Property Product() As String
        Get
            Return "Salat Calculator"
        End Get
    End Property


#End Region

#Region "Print String"
    ''' <summary>
    ''' Draws one line of text centred horizontally in iWidth, with iYPoint as the vertical centre
    ''' of the text rather than its top edge.
    ''' </summary>
    Public Sub WriteString(ByVal iText As String, _
                             ByVal iFont As System.Drawing.Font, _
                             ByVal iWidth As Single, _
                             ByVal iYPoint As Single, _
                             ByVal e As System.Drawing.Graphics)
        ''
        ''This function is based on your home made font it will properly align a string
        ''based on the width of the string if it is displayed.
        ''
        ''iText = actual text to be printed
        ''iWidth = available width in which text to be printed
        ''iFont = Font to be used for text
        ''iYPoint = Point on y axis from where text will be printed...
        ''

        Dim iFont1 As System.Drawing.Font
        ' The copy keeps only the name, size and style of the given font, so other font settings
        ' are not carried over.
        iFont1 = New System.Drawing.Font(iFont.Name, iFont.Size, iFont.Style)

        Dim iBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim iPoint As New System.Drawing.Point
        Dim iSizeF As System.Drawing.SizeF

        iSizeF = e.MeasureString(iText, iFont1)
        ' Point holds integers, so the centred position is rounded, e.g. width 245 and text 100
        ' wide give 72.5, which is stored as 72.
        iPoint.X = iWidth / 2 - iSizeF.Width / 2
        iPoint.Y = iYPoint - iSizeF.Height / 2
        e.DrawString(iText, iFont1, iBrush, iPoint.X, iPoint.Y)

        iBrush.Dispose()
        iFont1.Dispose()

    End Sub

    ''' <summary>
    ''' Draws text left-aligned from iPoint and starts a new line at each "|", 12 pixels
    ''' (SUB_HEADER) apart. It returns the Y where the next line would go, e.g. Y 10 with "a|b"
    ''' draws at 10 and 22 and returns 34.
    ''' </summary>
    Public Function WriteString(ByVal iText As String, _
                            ByVal iFont As System.Drawing.Font, _
                            ByVal iScreenSize As System.Drawing.Size, _
                            ByVal iPoint As Point, _
                            ByVal e As System.Drawing.Graphics) As Short
        ''
        ''iText = actual text to be printed
        ''iScreenSize = available size of canvass in which text is displyed
        ''iFont = Font to be used for text
        ''ipoint = Class objeclt, ipoint.x is horizantel postion and ipoint.y 
        ''is vertical postion from where text will be printed.
        ''
        ''It will start a new line at each | you include in iText
        ''Return type S hort, which is the next available line sapce

        ' Creat new font for printing 
        Dim iFont1 As System.Drawing.Font
        iFont1 = New System.Drawing.Font(iFont.Name, iFont.Size, iFont.Style)

        ' creat new brush for printing
        Dim iBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)

        Dim iStringArray() As String
        Dim iCounter As Short

        ' CR is the separator the message properties below use to mark their line breaks.
        iStringArray = Split(iText, CR)
        For iCounter = 0 To iStringArray.GetUpperBound(0)
            ' TrimStart drops spaces that follow a "|" in the source text, so continued lines
            ' still start at the left margin.
            e.DrawString(iStringArray(iCounter).TrimStart, iFont1, iBrush, iPoint.X, iPoint.Y)
            iPoint.Y += Common.SUB_HEADER
        Next iCounter

        iBrush.Dispose()
        iFont1.Dispose()

        ' iPoint is a structure passed ByVal, so moving Y here does not move the caller's point.
        Return iPoint.Y

    End Function
#End Region

#Region "Background picture..."

    Public Sub SetBackGround(ByVal iGraphics As Graphics, _
                            ByVal iScreenSize As Size)

        ' The image is drawn at the origin at its own size and forms the backdrop, so it must be
        ' painted before any text. It must be assigned before the first paint.
        iGraphics.DrawImage(gKhana_e_Kaba_Image, 0, 0)

    End Sub
    Public Sub SetBissmillah(ByVal iGraphics As Graphics, _
                            ByVal iRefSize As Size)

        ' The top offset grows with the image, e.g. an image 50 pixels high is drawn 5 pixels from
        ' the top.
        iGraphics.DrawImage(gBissmillah_Image, 45, CSng(gBissmillah_Image.Height / 10))
    End Sub
#End Region

#Region "Write string on screen for specific context"
    ''' <summary>
    ''' Paints the backdrop, then the five prayer lines centred across the screen, 25 pixels apart.
    ''' </summary>
    Public Sub WriteDaySchedule(ByVal iSetupInfo As Setup.SetupInfo, _
                                ByVal e As System.Windows.Forms.PaintEventArgs, _
                                ByVal iScreenSize As Size)
        'This subroutine paint the namaz and corrsponding
        'time on the screen.

        Dim iY As Integer
        Dim iFont As New Font(ENGLISH_FONT, SUB_HEADER, FontStyle.Bold)
        Dim iSalat As New Salat
        Dim iFajr, iDhuhr, iAsr, iMaghrib, iIsha As Salat.SalatInfo


        'First clear back ground canvass 
        SetBackGround(e.Graphics, iScreenSize)
        'Then set Bissmillah
        SetBissmillah(e.Graphics, gSize)


        ' Now find namaz to be printed 
        iFajr = iSalat.GetTime(Salat.Name.Fajr, iSetupInfo, Now)
        iDhuhr = iSalat.GetTime(Salat.Name.Zuhr, iSetupInfo, Now)
        iAsr = iSalat.GetTime(Salat.Name.Asr, iSetupInfo, Now)
        iMaghrib = iSalat.GetTime(Salat.Name.Maghrib, iSetupInfo, Now)
        iIsha = iSalat.GetTime(Salat.Name.Ishaa, iSetupInfo, Now)

        'to print on screen, screen is now divided into two third. 
        'Y start from first third.
        iY = iScreenSize.Height / 3.5

        ' Only Fajr and Isha check PersistingTwilight; in that case a fixed message is shown
        ' instead of a time.
        If iFajr.PersistingTwilight Then
            WriteString(iFajr.Name.ToString + " ~ " + "Persisting Twilight", _
                iFont, _
                iScreenSize.Width, iY, e.Graphics)
        Else
            WriteString(iFajr.Name.ToString + " ~ " + iFajr.Time.ToShortTimeString, _
                    iFont, _
                    iScreenSize.Width, iY, e.Graphics)
        End If

        iY += 25
        WriteString(iDhuhr.Name.ToString + " ~ " + iDhuhr.Time.ToShortTimeString, _
                iFont, _
                iScreenSize.Width, iY, e.Graphics)

        iY += 25
        WriteString(iAsr.Name.ToString + " ~ " + iAsr.Time.ToShortTimeString, _
                iFont, _
                iScreenSize.Width, iY, e.Graphics)


        iY += 25
        WriteString(iMaghrib.Name.ToString + " ~ " + iMaghrib.Time.ToShortTimeString, _
                iFont, _
                iScreenSize.Width, iY, e.Graphics)

        iY += 25
        If iIsha.PersistingTwilight Then
            WriteString(iIsha.Name.ToString + " ~ " + "Persisting Twilight", _
                iFont, _
                iScreenSize.Width, iY, e.Graphics)
        Else
            WriteString(iIsha.Name.ToString + " ~ " + iIsha.Time.ToShortTimeString, _
                    iFont, _
                    iScreenSize.Width, iY, e.Graphics)
        End If
        iFont.Dispose()

    End Sub

    Public Sub StampInfo(ByVal iLocation As Setup.Location, _
                    ByVal e As System.Windows.Forms.PaintEventArgs, _
                    ByVal iScreenSize As Size)

        Dim iSalat As New Salat
        Dim iSunInfo As Calculator.SunInfo
        Dim iText As String
        Dim iFont As New Font(ENGLISH_FONT, NORMAL, FontStyle.Italic)

        iSunInfo = iSalat.GetSunInfo(iLocation, Now)

        iText = Now.ToShortDateString
        WriteString(iText, _
                iFont, _
                iScreenSize, _
                New Point(2, iScreenSize.Height / 1.36F), _
                e.Graphics)


        iText = iLocation.City
        WriteString(iText, _
            iFont, _
            iScreenSize, _
            New Point(2, iScreenSize.Height / 1.36F + 10), _
            e.Graphics)
        If iLocation.DayLightTime Then
            ' Both ends are inclusive. The " + 1" is appended as text to the stored offset, and
            ' the offset itself is never changed.
            If Now >= iLocation.SartDate And Now <= iLocation.EndDate Then
                iText = "UTC/GMT" + iLocation.UTC + " + 1"
                WriteString(iText, _
                    iFont, _
                    iScreenSize, _
                    New Point(2, iScreenSize.Height / 1.36F + 20), _
                    e.Graphics)
            Else
                iText = "UTC/GMT" + iLocation.UTC
                WriteString(iText, _
                    iFont, _
                    iScreenSize, _
                    New Point(2, iScreenSize.Height / 1.36F + 20), _
                    e.Graphics)

            End If
        Else
            iText = "UTC/GMT" + iLocation.UTC
            WriteString(iText, _
                iFont, _
                iScreenSize, _
                New Point(2, iScreenSize.Height / 1.36F + 20), _
                e.Graphics)

        End If

        iText = "Sun rise ~ " + iSunInfo.SunRise.ToShortTimeString
        WriteString(iText, _
            iFont, _
            iScreenSize, _
            New Point(2, iScreenSize.Height / 1.36F + 30), _
            e.Graphics)

        iText = "Sun set ~ " + iSunInfo.SunSet.ToShortTimeString
        WriteString(iText, _
            iFont, _
            iScreenSize, _
            New Point(2, iScreenSize.Height / 1.36F + 40), _
            e.Graphics)
        iFont.Dispose()

    End Sub
#End Region


#Region "VBookes Trial Software Code"

    ''' <summary>
    ''' A stored key that validates skips the prompt; otherwise the user is asked for a key or may
    ''' choose the trial.
    ''' </summary>
    Public Sub CheckVersionType()
        Dim iLicense As New License

        If iLicense.Validate(iLicense.licenseKey) Then
            ' License is OK. 

            ' Check if this is the 1st time
            Dim iInstallationDate As Date
            Const notInstalled As Date = INSTALLATION_DATE
            iInstallationDate = iLicense.InstallationDate
            ' On the first licensed run the sentinel date is replaced by today, so the trial clock
            ' starts only once.
            If iInstallationDate = notInstalled Then
                iInstallationDate = Now.Date
                iLicense.InstallationDate = iInstallationDate
            End If

            gIsTrialVersion = False
            gInstallationDate = iInstallationDate

        Else  'if IsValid = False
            'Pop license screen
            ShowLicenesScreen()

        End If

    End Sub

    ''' <summary>
    ''' Cancel or an empty entry starts the trial. A valid key is stored and marks the full version.
    ''' An invalid key shows a message and asks again.
    ''' </summary>
    Public Sub ShowLicenesScreen()

        Dim iLicense As New License
        ':: Collect the key from the form
        Dim regKey As String = InputBox("Please enter license key. Click cancel " & _
                                        "to launch trail version.", AppName(), "")
        If (regKey <> "") Then
            If (iLicense.Validate(regKey) = True) Then  ' validate license key...
                iLicense.licenseKey = regKey  'store key if valid


                ':: Check if this is the 1st time
                Dim iInstallationDate As Date
                Const notInstalled As Date = INSTALLATION_DATE
                iInstallationDate = iLicense.InstallationDate
                If iInstallationDate = notInstalled Then
                    iInstallationDate = Now.Date
                    iLicense.InstallationDate = iInstallationDate
                End If

                gIsTrialVersion = False
                gInstallationDate = iInstallationDate

                MessageBox.Show("Thank you for trusting " + AppName() + ".", AppName(), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show("Invalid license key, try again...", AppName(), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                ' This re-prompts by calling itself, so the user stays here until a valid key is
                ' entered or the prompt is left empty.
                ShowLicenesScreen()
            End If
        Else
            ':: Check if this is the 1st time
            Dim iInstallationDate As Date
            Const notInstalled As Date = INSTALLATION_DATE
            iInstallationDate = iLicense.InstallationDate
            If iInstallationDate = notInstalled Then
                iInstallationDate = Now.Date
                iLicense.InstallationDate = iInstallationDate
            End If

            gIsTrialVersion = True
            gInstallationDate = iInstallationDate

        End If
    End Sub

    ''' <summary>
    ''' A trial is valid from its installation date until one month later. AddMonths clamps to the
    ''' month's last day, so a start on day 31 ends on day 30 or earlier.
    ''' </summary>
    Public Function IsTrialDateValid() As Boolean
        If gIsTrialVersion Then
            If gInstallationDate.AddMonths(TRIAL_PERIOD) <= Now Or _
                gInstallationDate > Now Then
                Return False
            End If
            Return True
        Else
            'true version so we always send True
            Return True

        End If
    End Function

#End Region


End Module
