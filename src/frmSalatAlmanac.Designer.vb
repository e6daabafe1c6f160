Partial Public Class frmSalatAlmanac
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnSetup As System.Windows.Forms.Button
    Friend WithEvents btnAllahNames As System.Windows.Forms.Button
    Friend WithEvents btnQuickReference As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnSetup = New System.Windows.Forms.Button
        Me.btnAllahNames = New System.Windows.Forms.Button
        Me.btnQuickReference = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnSetup
        '
        Me.btnSetup.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSetup.Location = New System.Drawing.Point(128, 212)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(104, 20)
        Me.btnSetup.TabIndex = 0
        Me.btnSetup.Text = "&Setup"
        '
        'btnAllahNames
        '
        Me.btnAllahNames.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnAllahNames.Location = New System.Drawing.Point(128, 234)
        Me.btnAllahNames.Name = "btnAllahNames"
        Me.btnAllahNames.Size = New System.Drawing.Size(104, 20)
        Me.btnAllahNames.TabIndex = 1
        Me.btnAllahNames.Text = "&Allah Names"
        '
        'btnQuickReference
        '
        Me.btnQuickReference.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnQuickReference.Location = New System.Drawing.Point(128, 256)
        Me.btnQuickReference.Name = "btnQuickReference"
        Me.btnQuickReference.Size = New System.Drawing.Size(104, 20)
        Me.btnQuickReference.TabIndex = 2
        Me.btnQuickReference.Text = "&Quick Reference"
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnExit.Location = New System.Drawing.Point(128, 278)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(104, 20)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'frmSalatAlmanac
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(239, 305)
        Me.Controls.Add(Me.btnSetup)
        Me.Controls.Add(Me.btnAllahNames)
        Me.Controls.Add(Me.btnQuickReference)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSalatAlmanac"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Salat Almanac"
        Me.ResumeLayout(False)

    End Sub

End Class
