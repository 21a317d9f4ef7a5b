<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsTabUserControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsTabUserControl))
        Me.lnbSecurityContainer = New Microsoft.HomeServer.Controls.LineBox
        Me.Line1 = New Microsoft.HomeServer.Controls.Line
        Me.lblVersion = New Microsoft.HomeServer.Controls.WizardPageFieldLabel
        Me.tabInfo = New Microsoft.HomeServer.Controls.CustomTabControl
        Me.tabSecurity = New System.Windows.Forms.TabPage
        Me.btnWHSUsers = New Microsoft.HomeServer.Controls.QRadioButton
        Me.hlpLink = New Microsoft.HomeServer.Controls.HelpLinkPanel
        Me.lstGranted = New Microsoft.HomeServer.Controls.WizardPageListBox
        Me.lstNoAccess = New Microsoft.HomeServer.Controls.WizardPageListBox
        Me.lblNoAccess = New Microsoft.HomeServer.Controls.WizardPageBoldLabel
        Me.lblGranted = New Microsoft.HomeServer.Controls.WizardPageBoldLabel
        Me.lblPublic = New Microsoft.HomeServer.Controls.WizardPageBoldLabel
        Me.WizardPageFieldLabel1 = New Microsoft.HomeServer.Controls.WizardPageFieldLabel
        Me.btnPublic = New Microsoft.HomeServer.Controls.QRadioButton
        Me.btnPrivate = New Microsoft.HomeServer.Controls.QRadioButton
        Me.lblWHSUsers = New Microsoft.HomeServer.Controls.WizardPageBoldLabel
        Me.tabOptions = New System.Windows.Forms.TabPage
        Me.chkBypassWHS = New Microsoft.HomeServer.Controls.PropertyPageCheckBox
        Me.tabP80Links = New System.Windows.Forms.TabPage
        Me.WizardPageFieldLabel2 = New Microsoft.HomeServer.Controls.WizardPageFieldLabel
        Me.lbcSupport = New Microsoft.HomeServer.Controls.LineBox
        Me.lnkForums = New Microsoft.HomeServer.Controls.LocalBrowserLink
        Me.lnkBlog = New Microsoft.HomeServer.Controls.LocalBrowserLink
        Me.lnkEmail = New Microsoft.HomeServer.Controls.LocalBrowserLink
        Me.MessageListBox2 = New Microsoft.HomeServer.Controls.MessageListBox
        Me.lnbSecurityContainer.SuspendLayout()
        Me.Line1.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        Me.tabSecurity.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tabP80Links.SuspendLayout()
        Me.lbcSupport.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnbSecurityContainer
        '
        Me.lnbSecurityContainer.BackColor = System.Drawing.Color.White
        Me.lnbSecurityContainer.Controls.Add(Me.Line1)
        Me.lnbSecurityContainer.Controls.Add(Me.tabInfo)
        Me.lnbSecurityContainer.Controls.Add(Me.lbcSupport)
        Me.lnbSecurityContainer.Location = New System.Drawing.Point(0, -1)
        Me.lnbSecurityContainer.Name = "lnbSecurityContainer"
        Me.lnbSecurityContainer.Size = New System.Drawing.Size(390, 410)
        Me.lnbSecurityContainer.TabIndex = 0
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Line1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Line1.Color = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Line1.Controls.Add(Me.lblVersion)
        Me.Line1.Location = New System.Drawing.Point(256, 18)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(132, 21)
        Me.Line1.TabIndex = 7
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(10, 3)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(79, 13)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "P80 Version: "
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVersion.UseMnemonic = False
        '
        'tabInfo
        '
        Me.tabInfo.Controls.Add(Me.tabSecurity)
        Me.tabInfo.Controls.Add(Me.tabOptions)
        Me.tabInfo.Controls.Add(Me.tabP80Links)
        Me.tabInfo.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabInfo.HeaderColor = System.Drawing.Color.White
        Me.tabInfo.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.tabInfo.HeaderForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tabInfo.Location = New System.Drawing.Point(1, 25)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.SelectedIndex = 0
        Me.tabInfo.Size = New System.Drawing.Size(387, 290)
        Me.tabInfo.TabHeaderColor = System.Drawing.Color.WhiteSmoke
        Me.tabInfo.TabIndex = 9
        '
        'tabSecurity
        '
        Me.tabSecurity.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabSecurity.Controls.Add(Me.btnWHSUsers)
        Me.tabSecurity.Controls.Add(Me.hlpLink)
        Me.tabSecurity.Controls.Add(Me.lstGranted)
        Me.tabSecurity.Controls.Add(Me.lstNoAccess)
        Me.tabSecurity.Controls.Add(Me.lblNoAccess)
        Me.tabSecurity.Controls.Add(Me.lblGranted)
        Me.tabSecurity.Controls.Add(Me.lblPublic)
        Me.tabSecurity.Controls.Add(Me.WizardPageFieldLabel1)
        Me.tabSecurity.Controls.Add(Me.btnPublic)
        Me.tabSecurity.Controls.Add(Me.btnPrivate)
        Me.tabSecurity.Controls.Add(Me.lblWHSUsers)
        Me.tabSecurity.Location = New System.Drawing.Point(4, 22)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSecurity.Size = New System.Drawing.Size(379, 264)
        Me.tabSecurity.TabIndex = 0
        Me.tabSecurity.Text = "  Security  "
        Me.tabSecurity.UseVisualStyleBackColor = True
        '
        'btnWHSUsers
        '
        Me.btnWHSUsers.AutoSize = True
        Me.btnWHSUsers.BackColor = System.Drawing.Color.Transparent
        Me.btnWHSUsers.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnWHSUsers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnWHSUsers.Location = New System.Drawing.Point(34, 48)
        Me.btnWHSUsers.Name = "btnWHSUsers"
        Me.btnWHSUsers.Size = New System.Drawing.Size(92, 17)
        Me.btnWHSUsers.TabIndex = 24
        Me.btnWHSUsers.Text = "All WHS Users"
        Me.btnWHSUsers.UseVisualStyleBackColor = True
        '
        'hlpLink
        '
        Me.hlpLink.Location = New System.Drawing.Point(37, 229)
        Me.hlpLink.Name = "hlpLink"
        Me.hlpLink.Size = New System.Drawing.Size(350, 30)
        Me.hlpLink.TabIndex = 23
        Me.hlpLink.Text = "                                      "
        Me.hlpLink.Topic = "00000000-0000-0000-0000-000000000000"
        '
        'lstGranted
        '
        Me.lstGranted.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lstGranted.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstGranted.FormattingEnabled = True
        Me.lstGranted.Location = New System.Drawing.Point(208, 93)
        Me.lstGranted.Name = "lstGranted"
        Me.lstGranted.Size = New System.Drawing.Size(133, 134)
        Me.lstGranted.Sorted = True
        Me.lstGranted.TabIndex = 22
        '
        'lstNoAccess
        '
        Me.lstNoAccess.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lstNoAccess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstNoAccess.FormattingEnabled = True
        Me.lstNoAccess.Location = New System.Drawing.Point(37, 93)
        Me.lstNoAccess.Name = "lstNoAccess"
        Me.lstNoAccess.Size = New System.Drawing.Size(133, 134)
        Me.lstNoAccess.Sorted = True
        Me.lstNoAccess.TabIndex = 21
        '
        'lblNoAccess
        '
        Me.lblNoAccess.AutoSize = True
        Me.lblNoAccess.BackColor = System.Drawing.Color.Transparent
        Me.lblNoAccess.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblNoAccess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblNoAccess.Location = New System.Drawing.Point(35, 72)
        Me.lblNoAccess.Name = "lblNoAccess"
        Me.lblNoAccess.Size = New System.Drawing.Size(104, 13)
        Me.lblNoAccess.TabIndex = 19
        Me.lblNoAccess.Text = "No Access To P80"
        Me.lblNoAccess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGranted
        '
        Me.lblGranted.AutoSize = True
        Me.lblGranted.BackColor = System.Drawing.Color.Transparent
        Me.lblGranted.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblGranted.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblGranted.Location = New System.Drawing.Point(206, 72)
        Me.lblGranted.Name = "lblGranted"
        Me.lblGranted.Size = New System.Drawing.Size(134, 13)
        Me.lblGranted.TabIndex = 20
        Me.lblGranted.Text = "Access Granted to P80"
        Me.lblGranted.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPublic
        '
        Me.lblPublic.BackColor = System.Drawing.Color.Transparent
        Me.lblPublic.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblPublic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblPublic.Location = New System.Drawing.Point(31, 77)
        Me.lblPublic.Name = "lblPublic"
        Me.lblPublic.Size = New System.Drawing.Size(318, 92)
        Me.lblPublic.TabIndex = 18
        Me.lblPublic.Text = "Any person can use P80 if they visit your Windows Home Server." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This all" & _
            "ows just about anyone to access P80 and shutdown services/computers." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please " & _
            "use this option with extreme caution!!!!"
        Me.lblPublic.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WizardPageFieldLabel1
        '
        Me.WizardPageFieldLabel1.BackColor = System.Drawing.Color.Transparent
        Me.WizardPageFieldLabel1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WizardPageFieldLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.WizardPageFieldLabel1.Location = New System.Drawing.Point(12, 12)
        Me.WizardPageFieldLabel1.Name = "WizardPageFieldLabel1"
        Me.WizardPageFieldLabel1.Size = New System.Drawing.Size(353, 28)
        Me.WizardPageFieldLabel1.TabIndex = 6
        Me.WizardPageFieldLabel1.Text = "Select to allow P80 to be accessed by any WHS User, certain users (Private) or any" & _
            "one on the internet(Public)."
        Me.WizardPageFieldLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.WizardPageFieldLabel1.UseMnemonic = False
        '
        'btnPublic
        '
        Me.btnPublic.AutoSize = True
        Me.btnPublic.BackColor = System.Drawing.Color.Transparent
        Me.btnPublic.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnPublic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnPublic.Location = New System.Drawing.Point(264, 48)
        Me.btnPublic.Name = "btnPublic"
        Me.btnPublic.Size = New System.Drawing.Size(52, 17)
        Me.btnPublic.TabIndex = 1
        Me.btnPublic.Text = "Public"
        Me.btnPublic.UseVisualStyleBackColor = True
        '
        'btnPrivate
        '
        Me.btnPrivate.AutoSize = True
        Me.btnPrivate.BackColor = System.Drawing.Color.Transparent
        Me.btnPrivate.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnPrivate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnPrivate.Location = New System.Drawing.Point(165, 48)
        Me.btnPrivate.Name = "btnPrivate"
        Me.btnPrivate.Size = New System.Drawing.Size(59, 17)
        Me.btnPrivate.TabIndex = 0
        Me.btnPrivate.Text = "Private"
        Me.btnPrivate.UseVisualStyleBackColor = True
        '
        'lblWHSUsers
        '
        Me.lblWHSUsers.BackColor = System.Drawing.Color.Transparent
        Me.lblWHSUsers.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblWHSUsers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblWHSUsers.Location = New System.Drawing.Point(31, 72)
        Me.lblWHSUsers.Name = "lblWHSUsers"
        Me.lblWHSUsers.Size = New System.Drawing.Size(318, 67)
        Me.lblWHSUsers.TabIndex = 25
        Me.lblWHSUsers.Text = "All WHS Users who have Remote Access turned on and can log into the WHS Website wi" & _
            "ll be able to use P80. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is the default and the way P80 is initially in" & _
            "stalled."
        Me.lblWHSUsers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabOptions
        '
        Me.tabOptions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabOptions.Controls.Add(Me.chkBypassWHS)
        Me.tabOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.Size = New System.Drawing.Size(379, 264)
        Me.tabOptions.TabIndex = 2
        Me.tabOptions.Text = "Options"
        '
        'chkBypassWHS
        '
        Me.chkBypassWHS.BackColor = System.Drawing.Color.Transparent
        Me.chkBypassWHS.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBypassWHS.FlatAppearance.BorderSize = 0
        Me.chkBypassWHS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBypassWHS.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chkBypassWHS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.chkBypassWHS.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBypassWHS.Location = New System.Drawing.Point(21, 17)
        Me.chkBypassWHS.Name = "chkBypassWHS"
        Me.chkBypassWHS.Size = New System.Drawing.Size(334, 130)
        Me.chkBypassWHS.TabIndex = 3
        Me.chkBypassWHS.Text = resources.GetString("chkBypassWHS.Text")
        Me.chkBypassWHS.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBypassWHS.UseVisualStyleBackColor = True
        '
        'tabP80Links
        '
        Me.tabP80Links.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabP80Links.Controls.Add(Me.WizardPageFieldLabel2)
        Me.tabP80Links.Location = New System.Drawing.Point(4, 22)
        Me.tabP80Links.Name = "tabP80Links"
        Me.tabP80Links.Padding = New System.Windows.Forms.Padding(3)
        Me.tabP80Links.Size = New System.Drawing.Size(379, 264)
        Me.tabP80Links.TabIndex = 1
        Me.tabP80Links.Text = "  How to access P80  "
        Me.tabP80Links.UseVisualStyleBackColor = True
        '
        'WizardPageFieldLabel2
        '
        Me.WizardPageFieldLabel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WizardPageFieldLabel2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WizardPageFieldLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.WizardPageFieldLabel2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.WizardPageFieldLabel2.Location = New System.Drawing.Point(14, 10)
        Me.WizardPageFieldLabel2.Name = "WizardPageFieldLabel2"
        Me.WizardPageFieldLabel2.Size = New System.Drawing.Size(354, 173)
        Me.WizardPageFieldLabel2.TabIndex = 3
        Me.WizardPageFieldLabel2.Text = resources.GetString("WizardPageFieldLabel2.Text")
        Me.WizardPageFieldLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.WizardPageFieldLabel2.UseMnemonic = False
        '
        'lbcSupport
        '
        Me.lbcSupport.Controls.Add(Me.lnkForums)
        Me.lbcSupport.Controls.Add(Me.lnkBlog)
        Me.lbcSupport.Controls.Add(Me.lnkEmail)
        Me.lbcSupport.Location = New System.Drawing.Point(3, 321)
        Me.lbcSupport.Name = "lbcSupport"
        Me.lbcSupport.Size = New System.Drawing.Size(384, 100)
        Me.lbcSupport.TabIndex = 8
        '
        'lnkForums
        '
        Me.lnkForums.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkForums.AutoSize = True
        Me.lnkForums.BackColor = System.Drawing.Color.Transparent
        Me.lnkForums.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lnkForums.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline)
        Me.lnkForums.ForeColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkForums.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkForums.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkForums.Location = New System.Drawing.Point(16, 48)
        Me.lnkForums.Name = "lnkForums"
        Me.lnkForums.Size = New System.Drawing.Size(104, 13)
        Me.lnkForums.TabIndex = 15
        Me.lnkForums.TabStop = True
        Me.lnkForums.Text = "P80 Support Forums"
        Me.lnkForums.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkForums.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(159, Byte), Integer))
        '
        'lnkBlog
        '
        Me.lnkBlog.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkBlog.AutoSize = True
        Me.lnkBlog.BackColor = System.Drawing.Color.Transparent
        Me.lnkBlog.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lnkBlog.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline)
        Me.lnkBlog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkBlog.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkBlog.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkBlog.Location = New System.Drawing.Point(16, 24)
        Me.lnkBlog.Name = "lnkBlog"
        Me.lnkBlog.Size = New System.Drawing.Size(113, 13)
        Me.lnkBlog.TabIndex = 14
        Me.lnkBlog.TabStop = True
        Me.lnkBlog.Text = "P80 Release Info/Blog"
        Me.lnkBlog.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkBlog.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(159, Byte), Integer))
        '
        'lnkEmail
        '
        Me.lnkEmail.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkEmail.AutoSize = True
        Me.lnkEmail.BackColor = System.Drawing.Color.Transparent
        Me.lnkEmail.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lnkEmail.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline)
        Me.lnkEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkEmail.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEmail.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkEmail.Location = New System.Drawing.Point(16, 72)
        Me.lnkEmail.Name = "lnkEmail"
        Me.lnkEmail.Size = New System.Drawing.Size(72, 13)
        Me.lnkEmail.TabIndex = 16
        Me.lnkEmail.TabStop = True
        Me.lnkEmail.Text = "Email Support"
        Me.lnkEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkEmail.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(159, Byte), Integer))
        '
        'MessageListBox2
        '
        Me.MessageListBox2.AutoScroll = True
        Me.MessageListBox2.BackColor = System.Drawing.SystemColors.Window
        Me.MessageListBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MessageListBox2.Location = New System.Drawing.Point(59, 66)
        Me.MessageListBox2.Name = "MessageListBox2"
        Me.MessageListBox2.Size = New System.Drawing.Size(200, 100)
        Me.MessageListBox2.TabIndex = 0
        '
        'SettingsTabUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lnbSecurityContainer)
        Me.Name = "SettingsTabUserControl"
        Me.Size = New System.Drawing.Size(390, 410)
        Me.lnbSecurityContainer.ResumeLayout(False)
        Me.lnbSecurityContainer.PerformLayout()
        Me.Line1.ResumeLayout(False)
        Me.Line1.PerformLayout()
        Me.tabInfo.ResumeLayout(False)
        Me.tabSecurity.ResumeLayout(False)
        Me.tabSecurity.PerformLayout()
        Me.tabOptions.ResumeLayout(False)
        Me.tabP80Links.ResumeLayout(False)
        Me.lbcSupport.ResumeLayout(False)
        Me.lbcSupport.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnbSecurityContainer As Microsoft.HomeServer.Controls.LineBox
    Friend WithEvents lbcSupport As Microsoft.HomeServer.Controls.LineBox
    Friend WithEvents lnkBlog As Microsoft.HomeServer.Controls.LocalBrowserLink
    Friend WithEvents lnkForums As Microsoft.HomeServer.Controls.LocalBrowserLink
    Friend WithEvents lnkEmail As Microsoft.HomeServer.Controls.LocalBrowserLink
    Friend WithEvents tabInfo As Microsoft.HomeServer.Controls.CustomTabControl
    Friend WithEvents tabP80Links As System.Windows.Forms.TabPage
    Friend WithEvents WizardPageFieldLabel2 As Microsoft.HomeServer.Controls.WizardPageFieldLabel
    Friend WithEvents MessageListBox2 As Microsoft.HomeServer.Controls.MessageListBox
    Friend WithEvents Line1 As Microsoft.HomeServer.Controls.Line
    Friend WithEvents lblVersion As Microsoft.HomeServer.Controls.WizardPageFieldLabel
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents WizardPageFieldLabel1 As Microsoft.HomeServer.Controls.WizardPageFieldLabel
    Friend WithEvents btnPublic As Microsoft.HomeServer.Controls.QRadioButton
    Friend WithEvents btnPrivate As Microsoft.HomeServer.Controls.QRadioButton
    Friend WithEvents lblPublic As Microsoft.HomeServer.Controls.WizardPageBoldLabel
    Friend WithEvents hlpLink As Microsoft.HomeServer.Controls.HelpLinkPanel
    Friend WithEvents lstGranted As Microsoft.HomeServer.Controls.WizardPageListBox
    Friend WithEvents lstNoAccess As Microsoft.HomeServer.Controls.WizardPageListBox
    Friend WithEvents lblNoAccess As Microsoft.HomeServer.Controls.WizardPageBoldLabel
    Friend WithEvents lblGranted As Microsoft.HomeServer.Controls.WizardPageBoldLabel
    Friend WithEvents btnWHSUsers As Microsoft.HomeServer.Controls.QRadioButton
    Friend WithEvents lblWHSUsers As Microsoft.HomeServer.Controls.WizardPageBoldLabel
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents chkBypassWHS As Microsoft.HomeServer.Controls.PropertyPageCheckBox

End Class
