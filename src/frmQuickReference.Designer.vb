Partial Class frmQuickReference
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tvQuickReference As System.Windows.Forms.TreeView
    Friend WithEvents pnlMessage As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtQuickReference As System.Windows.Forms.TextBox
    Friend WithEvents tabQuickReference As System.Windows.Forms.TabControl
    Friend WithEvents txtAbout As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tabQuickReference = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tvQuickReference = New System.Windows.Forms.TreeView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.txtQuickReference = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.pnlMessage = New System.Windows.Forms.Panel
        Me.txtAbout = New System.Windows.Forms.TextBox
        Me.tabQuickReference.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnlMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabQuickReference
        '
        Me.tabQuickReference.Controls.Add(Me.TabPage1)
        Me.tabQuickReference.Controls.Add(Me.TabPage3)
        Me.tabQuickReference.Controls.Add(Me.TabPage2)
        Me.tabQuickReference.Location = New System.Drawing.Point(2, 0)
        Me.tabQuickReference.Name = "tabQuickReference"
        Me.tabQuickReference.SelectedIndex = 0
        Me.tabQuickReference.Size = New System.Drawing.Size(240, 296)
        Me.tabQuickReference.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tvQuickReference)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(232, 269)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Links"
        '
        'tvQuickReference
        '
        Me.tvQuickReference.ImageIndex = -1
        Me.tvQuickReference.Location = New System.Drawing.Point(-9, 0)
        Me.tvQuickReference.Name = "tvQuickReference"
        Me.tvQuickReference.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Main Screen", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Allah Names"), New System.Windows.Forms.TreeNode("Setup", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Location", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("My List")}), New System.Windows.Forms.TreeNode("Salat Setting"), New System.Windows.Forms.TreeNode("DayLight Saving Time"), New System.Windows.Forms.TreeNode("Notify Me"), New System.Windows.Forms.TreeNode("Preview"), New System.Windows.Forms.TreeNode("Save"), New System.Windows.Forms.TreeNode("Back")}), New System.Windows.Forms.TreeNode("Next Schedule"), New System.Windows.Forms.TreeNode("Day Schedule"), New System.Windows.Forms.TreeNode("Monthly Schedule"), New System.Windows.Forms.TreeNode("Fasting Schedule"), New System.Windows.Forms.TreeNode("Qibla Direction"), New System.Windows.Forms.TreeNode("Quick Reference"), New System.Windows.Forms.TreeNode("Exit")}), New System.Windows.Forms.TreeNode("About Persisting Twilight", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Nearest latitude"), New System.Windows.Forms.TreeNode("Nearest day"), New System.Windows.Forms.TreeNode("Middle of night"), New System.Windows.Forms.TreeNode("One seventh of night")})})
        Me.tvQuickReference.SelectedImageIndex = -1
        Me.tvQuickReference.Size = New System.Drawing.Size(240, 264)
        Me.tvQuickReference.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtQuickReference)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(232, 269)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Infomration"
        '
        'txtQuickReference
        '
        Me.txtQuickReference.BackColor = System.Drawing.Color.White
        Me.txtQuickReference.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.txtQuickReference.Location = New System.Drawing.Point(0, 0)
        Me.txtQuickReference.Multiline = True
        Me.txtQuickReference.Name = "txtQuickReference"
        Me.txtQuickReference.ReadOnly = True
        Me.txtQuickReference.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQuickReference.Size = New System.Drawing.Size(240, 264)
        Me.txtQuickReference.TabIndex = 0
        Me.txtQuickReference.Text = ""
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlMessage)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(232, 269)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "About"
        '
        'pnlMessage
        '
        Me.pnlMessage.BackColor = System.Drawing.Color.White
        Me.pnlMessage.Controls.Add(Me.txtAbout)
        Me.pnlMessage.Location = New System.Drawing.Point(1, 1)
        Me.pnlMessage.Name = "pnlMessage"
        Me.pnlMessage.Size = New System.Drawing.Size(240, 320)
        Me.pnlMessage.TabIndex = 0
        '
        'txtAbout
        '
        Me.txtAbout.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtAbout.ForeColor = System.Drawing.Color.Black
        Me.txtAbout.Location = New System.Drawing.Point(5, 69)
        Me.txtAbout.Multiline = True
        Me.txtAbout.Name = "txtAbout"
        Me.txtAbout.Size = New System.Drawing.Size(224, 144)
        Me.txtAbout.TabIndex = 0
        Me.txtAbout.Text = ""
        '
        'frmQuickReference
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(239, 295)
        Me.Controls.Add(Me.tabQuickReference)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuickReference"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Quick Reference"
        Me.tabQuickReference.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.pnlMessage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
