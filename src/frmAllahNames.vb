' Shows one entry at a time from an embedded XML table of names, keyed by the numeric code kept in
' the shared Common.gAllahNameRow, and draws its picture, pronunciation and meaning onto the form.
' Load creates a Graphics for the form and builds a DataView sorted by code, and both must exist
' before anything calls WriteAllahNames. Paint draws the background and header on the paint
' surface, then calls WriteAllahNames, which draws on the stored Graphics instead. The navigation
' buttons and the timer only change the shared code and redraw, keeping it within 1 to 100.
' Closing stops the timer and disposes the stored Graphics.
Option Strict On
Option Explicit On 

Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports System.Reflection

Public Class frmAllahNames

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Private Constants "

    Private Const FJR As String = "Fajr"
    Private Const ZHR As String = "Zuhr"
    Private Const ASR As String = "Asr"
    Private Const MAG As String = "Maghrib"
    Private Const ISH As String = "Ishaa"
    Private Const IMSAAK As Single = -15
    Private Const MAX_NOTIFY_COUNT As Int16 = 6
    Private Const TRIAL_MONTHS As Int16 = 1
    Private Const PRODUCT_ID As String = "SCV-EUS-1E-003"
    Private Const PRODUCT_DATE As String = "9/17/2003"
    Private Const REGISTRY_PATH As String = "Software\\PelbeDex Technologies Corp.\\Salat Calculator\\1.0"
    Private Const NOTIFY As String = "\Windows\Notify.wav"
    Private Const DAYS_IN_WEEK As Int16 = 7
    Private Const WAIT As Int16 = 100               'Wait for 1/10 of a second
    Private Const PERIOD As Int16 = 30              'Period of time to wait in seconds

#End Region

#Region " Private Variables "

    ''' <summary>
    ''' Filled once by LoadData and sorted on Code, so Find in WriteAllahNames can look rows up by
    ''' code value.
    ''' </summary>
    Private gAllahNames As DataView
    ''' <summary>
    ''' Created in Load and disposed in Closing; used to draw outside the Paint event when a button
    ''' or the timer changes the entry.
    ''' </summary>
    Private gGraphics As Graphics
    Private gBackGround_Clip As Bitmap
#End Region

#Region " Private Procedures "
    ''' <summary>
    ''' Load data into memory
    ''' </summary>
    ''' <remarks>None</remarks>
    Private Sub LoadData()

        Dim ds As DataSet = New DataSet("AllahNames")
        ' The Type overload looks the resource up in the form type's namespace, so the XML must be
        ' embedded under that namespace.
        Dim S As Stream = Assembly.GetAssembly(Me.GetType()).GetManifestResourceStream(Me.GetType(), "lkAllahNames.xml")
        ds.ReadXml(New Xml.XmlTextReader(S))
        ' DataView.Find only searches the sort key, so sorting on Code is what lets
        ' WriteAllahNames find rows by code; an empty filter keeps every current row.
        gAllahNames = New DataView(ds.Tables("lkAllahNames"), "", "Code", DataViewRowState.CurrentRows)

    End Sub

    ''' <summary>
    ''' Write Allah Names
    ''' </summary>
    ''' <remarks>None</remarks>
    Public Sub WriteAllahNames()
        Dim cLine As Int16
        Dim rect As Rectangle
        Dim mImage As Bitmap
        Dim nFont As New Font(Common.ENGLISH_FONT, Common.SUB_SUB_HEADER, FontStyle.Bold)
        Dim sFont As New Font(Common.ENGLISH_FONT, Common.NORMAL, FontStyle.Bold)

        ' Vertical layout starts a quarter of the way down; e.g. height 320 puts the picture at
        ' 80, the pronunciation at 145 and the meaning at 170.
        cLine = CType(Me.Size.Height / 4, Int16)
        ' Source band of the background image, 150 pixels tall from y 50, drawn back at the same y
        ' so the band where the previous entry's picture and text were drawn is repainted first.
        rect = New Rectangle(0, 50, Common.gKhana_e_Kaba_Image.Width, 150)
        ' Find gives the row index within the sorted view, or -1 when no row has that code.
        Dim cRow As Int16 = CType(gAllahNames.Find(Common.gAllahNameRow), Int16)

        If cRow >= 0 Then
            Dim sfileName As String
            ' The picture resource name is the code padded to three digits, e.g. code 7 gives
            ' 007.JPG; if no such resource exists, the Bitmap constructor throws and the caller's
            ' handler shows the message.
            sfileName = Common.gAllahNameRow.ToString("000") & ".JPG"
            mImage = New Bitmap(Assembly.GetAssembly(Me.GetType()).GetManifestResourceStream(Me.GetType(), sfileName))
            gGraphics.DrawImage(Common.gKhana_e_Kaba_Image, CInt((Me.Width / 2) - (Common.gKhana_e_Kaba_Image.Width / 2)), rect.Y, rect, GraphicsUnit.Pixel)
            ' Centres the picture horizontally, e.g. form width 240 and picture width 100 give x
            ' 70.
            gGraphics.DrawImage(mImage, CType(((Me.Size.Width / 2) - (mImage.Size.Width / 2)), Single), cLine)
            ' A new bitmap is loaded on every call, so it is released as soon as it is drawn.
            mImage.Dispose()

            cLine = CType(cLine + 65, Int16)
            ' A null pronunciation is skipped, but the meaning still moves down by the same 25
            ' pixels.
            If Not IsDBNull(gAllahNames.Item(cRow)("Pronounce")) Then
                ' For codes 85 and 86 the pronunciation holds two comma-separated parts drawn 15
                ' pixels apart, so the value must contain a comma or reading the second part
                ' throws.
                If Common.gAllahNameRow = 85 Or Common.gAllahNameRow = 86 Then
                    Dim pArr As String() = Split(CType(gAllahNames.Item(cRow)("Pronounce"), String), ",")
                    Common.WriteString(Trim(pArr(0)), nFont, Me.Size.Width, cLine, gGraphics)
                    cLine = CType(cLine + 15, Int16)
                    Common.WriteString(Trim(pArr(1)), nFont, Me.Size.Width, cLine, gGraphics)
                Else
                    Common.WriteString(CType(gAllahNames.Item(cRow)("Pronounce"), String), nFont, Me.Size.Width, cLine, gGraphics)
                End If
            End If
            cLine = CType(cLine + 25, Int16)
            ' The same two codes draw their meaning with sFont rather than nFont.
            If Common.gAllahNameRow = 85 Or Common.gAllahNameRow = 86 Then
                Common.WriteString(Trim(CType(gAllahNames.Item(cRow)("Meaning"), String)), sFont, Me.Width, cLine, gGraphics)
            Else
                Common.WriteString(Trim(CType(gAllahNames.Item(cRow)("Meaning"), String)), nFont, Me.Width, cLine, gGraphics)
            End If
        Else
            ' An unknown code draws nothing beyond this message, and the band repaint above is
            ' skipped as well.
            MessageBox.Show("Allah Names not found...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
        ' The fonts are created on every call, so they are released here before returning.
        nFont.Dispose()
        sFont.Dispose()

    End Sub

#End Region

#Region " Form Events "
    ''' <summary>
    ''' Load form and associated events
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub frmAllahNames_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Insert logo
            Me.Icon = New Icon(Assembly.GetAssembly(Me.GetType()).GetManifestResourceStream(Me.GetType(), "AllahNames.ICO"))

            Me.Text = "Allah Names"

            ' The form is given the shared size plus 10 pixels of height.
            Me.Size = New Size(Common.gSize.Width, Common.gSize.Height + 10)

            Me.BackColor = Color.White
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.ControlBox = True

            ' Must come before any call to WriteAllahNames, which draws through this Graphics.
            gGraphics = Me.CreateGraphics()
            LoadData()
            ' Ticks once every Common.ONE_SECOND but stays off until the Start button enables it.
            Timer.Interval = Common.ONE_SECOND
            Timer.Enabled = False

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            ' Any load failure ends the whole application, not just this form.
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Paint form
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">PaintEventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub frmAllahNames_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' The background and header go onto the paint surface, while WriteAllahNames draws the
            ' entry through the stored Graphics.
            Common.SetBackGround(e.Graphics, Me.Size)
            Common.SetBissmillah(e.Graphics, Me.Size)
            WriteAllahNames()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Close form and associated events
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">CancelEventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub frmAllahNames_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' The timer is stopped before the Graphics is disposed so that no later tick draws
            ' with a disposed object.
            Timer.Enabled = False
            gGraphics.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Close form
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Try
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Start timer
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Try
            ' Each tick advances to the next code and wraps around, as shown in Timer_Tick.
            Timer.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Stop timer
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Try
            Timer.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Previous Allah Name
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Try
            ' Code 1 is the lower bound, so at the first entry the button only beeps.
            If Common.gAllahNameRow > 1 Then
                Common.gAllahNameRow = CType(Common.gAllahNameRow - 1, Int16)
                WriteAllahNames()
            Else
                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Show First Allah Name
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        Try
            ' Jumps straight to code 1, the lower bound that btnPrevious_Click keeps.
            Common.gAllahNameRow = 1
            WriteAllahNames()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Show Last Allah Name
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        Try
            ' 100 is the upper bound also used by btnNext_Click and Timer_Tick.
            Common.gAllahNameRow = 100
            WriteAllahNames()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Next Allah Name
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Try
            ' Unlike the timer, Next stops at 100 and beeps instead of wrapping.
            If Common.gAllahNameRow < 100 Then
                Common.gAllahNameRow = CType(Common.gAllahNameRow + 1, Int16)
                WriteAllahNames()
            Else
                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Next Allah Name
    ''' </summary>
    ''' <param name="sender">Object </param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>None</remarks>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Try
            ' Wraps around, so a tick at code 100 shows code 1 and a slideshow can run without
            ' end.
            If Common.gAllahNameRow < 100 Then
                Common.gAllahNameRow = CType(Common.gAllahNameRow + 1, Int16)
            Else
                Common.gAllahNameRow = 1
            End If
            WriteAllahNames()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

#End Region

End Class
