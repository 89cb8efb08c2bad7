Partial Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IEBUrlBuilder))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.cmdFindBrowser = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboBrowser = New System.Windows.Forms.ComboBox()
        Me.chkSaveSettings = New System.Windows.Forms.CheckBox()
        Me.optOutputBoth = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.optClipboard = New System.Windows.Forms.RadioButton()
        Me.optBrowser = New System.Windows.Forms.RadioButton()
        Me.chkSendAll = New System.Windows.Forms.CheckBox()
        Me.chkSend2HTML = New System.Windows.Forms.CheckBox()
        Me.chkSendTo3DV = New System.Windows.Forms.CheckBox()
        Me.chkSend2Map = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.chkAllDates = New System.Windows.Forms.CheckBox()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cboMapType = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtMapCaption = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtHTMLSubTitle = New System.Windows.Forms.TextBox()
        Me.txtHTMLTitle = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkPB = New System.Windows.Forms.CheckBox()
        Me.cboPriority = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboNumEvents = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkAllMags = New System.Windows.Forms.CheckBox()
        Me.nudMagMax = New System.Windows.Forms.NumericUpDown()
        Me.nudMagMin = New System.Windows.Forms.NumericUpDown()
        Me.chkAllDepths = New System.Windows.Forms.CheckBox()
        Me.nudMaxDepth = New System.Windows.Forms.NumericUpDown()
        Me.nudMinDepth = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabManual = New System.Windows.Forms.TabPage()
        Me.lblTooSmall = New System.Windows.Forms.Label()
        Me.lblTooBig = New System.Windows.Forms.Label()
        Me.lblLonLimit = New System.Windows.Forms.Label()
        Me.lblLatLimit = New System.Windows.Forms.Label()
        Me.cmdSaveShape = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtLonMax = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLonMin = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLatMax = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLatMin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabEpicent = New System.Windows.Forms.TabPage()
        Me.lblDimsWarning = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.trbarSpread = New System.Windows.Forms.TrackBar()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudLonSpread = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtLongitude = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtLatitude = New System.Windows.Forms.TextBox()
        Me.nudLatSpread = New System.Windows.Forms.NumericUpDown()
        Me.tabSaved = New System.Windows.Forms.TabPage()
        Me.cmdImportShapes = New System.Windows.Forms.Button()
        Me.cmdDelCurrentShape = New System.Windows.Forms.Button()
        Me.cmdRebuildShapes = New System.Windows.Forms.Button()
        Me.cmdFillBoxes = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboAreaShapes = New System.Windows.Forms.ComboBox()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudMagMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMagMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabManual.SuspendLayout()
        Me.tabEpicent.SuspendLayout()
        CType(Me.trbarSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLonSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLatSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSaved.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblVer)
        Me.Panel1.Controls.Add(Me.cmdFindBrowser)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.cboBrowser)
        Me.Panel1.Controls.Add(Me.chkSaveSettings)
        Me.Panel1.Controls.Add(Me.optOutputBoth)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.optClipboard)
        Me.Panel1.Controls.Add(Me.optBrowser)
        Me.Panel1.Controls.Add(Me.chkSendAll)
        Me.Panel1.Controls.Add(Me.chkSend2HTML)
        Me.Panel1.Controls.Add(Me.chkSendTo3DV)
        Me.Panel1.Controls.Add(Me.chkSend2Map)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.cmdSend)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(629, 752)
        Me.Panel1.TabIndex = 1
        '
        'lblVer
        '
        Me.lblVer.BackColor = System.Drawing.Color.SteelBlue
        Me.lblVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVer.Location = New System.Drawing.Point(6, 723)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(52, 21)
        Me.lblVer.TabIndex = 17
        Me.lblVer.Text = "version"
        Me.lblVer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFindBrowser
        '
        Me.cmdFindBrowser.BackgroundImage = My.Resources.Resources.FindHS
        Me.cmdFindBrowser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdFindBrowser.FlatAppearance.BorderSize = 0
        Me.cmdFindBrowser.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdFindBrowser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFindBrowser.Location = New System.Drawing.Point(361, 699)
        Me.cmdFindBrowser.Name = "cmdFindBrowser"
        Me.cmdFindBrowser.Size = New System.Drawing.Size(25, 22)
        Me.cmdFindBrowser.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cmdFindBrowser, "Locate the executable for this browser. Only use if the launch fails.")
        Me.cmdFindBrowser.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(15, 698)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(158, 20)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "Browser to use"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBrowser
        '
        Me.cboBrowser.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cboBrowser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBrowser.ForeColor = System.Drawing.Color.Black
        Me.cboBrowser.FormattingEnabled = True
        Me.cboBrowser.Items.AddRange(New Object() {"<Default Browser>", "Chrome", "Firefox", "Internet Explorer", "Opera"})
        Me.cboBrowser.Location = New System.Drawing.Point(179, 698)
        Me.cboBrowser.Name = "cboBrowser"
        Me.cboBrowser.Size = New System.Drawing.Size(176, 24)
        Me.cboBrowser.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cboBrowser, "Select the browser. Must exist on the system.")
        '
        'chkSaveSettings
        '
        Me.chkSaveSettings.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveSettings.ForeColor = System.Drawing.Color.Khaki
        Me.chkSaveSettings.Location = New System.Drawing.Point(97, 724)
        Me.chkSaveSettings.Name = "chkSaveSettings"
        Me.chkSaveSettings.Size = New System.Drawing.Size(510, 21)
        Me.chkSaveSettings.TabIndex = 12
        Me.chkSaveSettings.TabStop = False
        Me.chkSaveSettings.Text = "Settings except Latitude, Longitude and Dates will be saved on exit"
        Me.chkSaveSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveSettings.UseVisualStyleBackColor = True
        '
        'optOutputBoth
        '
        Me.optOutputBoth.AutoSize = True
        Me.optOutputBoth.Checked = True
        Me.optOutputBoth.Location = New System.Drawing.Point(15, 670)
        Me.optOutputBoth.Name = "optOutputBoth"
        Me.optOutputBoth.Size = New System.Drawing.Size(340, 22)
        Me.optOutputBoth.TabIndex = 9
        Me.optOutputBoth.TabStop = True
        Me.optOutputBoth.Text = "Launch Browser And Save URL in the Clipboard"
        Me.optOutputBoth.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.NewDORVENORLogo_64
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(393, 647)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 36)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'optClipboard
        '
        Me.optClipboard.AutoSize = True
        Me.optClipboard.Location = New System.Drawing.Point(193, 644)
        Me.optClipboard.Name = "optClipboard"
        Me.optClipboard.Size = New System.Drawing.Size(143, 22)
        Me.optClipboard.TabIndex = 11
        Me.optClipboard.Text = "Save to Clipboard"
        Me.optClipboard.UseVisualStyleBackColor = True
        '
        'optBrowser
        '
        Me.optBrowser.AutoSize = True
        Me.optBrowser.Location = New System.Drawing.Point(15, 644)
        Me.optBrowser.Name = "optBrowser"
        Me.optBrowser.Size = New System.Drawing.Size(156, 22)
        Me.optBrowser.TabIndex = 10
        Me.optBrowser.Text = "Launch the browser"
        Me.optBrowser.UseVisualStyleBackColor = True
        '
        'chkSendAll
        '
        Me.chkSendAll.AutoSize = True
        Me.chkSendAll.Location = New System.Drawing.Point(495, 616)
        Me.chkSendAll.Name = "chkSendAll"
        Me.chkSendAll.Size = New System.Drawing.Size(107, 22)
        Me.chkSendAll.TabIndex = 5
        Me.chkSendAll.Text = "Send to ALL"
        Me.ToolTip1.SetToolTip(Me.chkSendAll, "Do all three types of output if checked")
        Me.chkSendAll.UseVisualStyleBackColor = True
        '
        'chkSend2HTML
        '
        Me.chkSend2HTML.AutoSize = True
        Me.chkSend2HTML.Location = New System.Drawing.Point(15, 616)
        Me.chkSend2HTML.Name = "chkSend2HTML"
        Me.chkSend2HTML.Size = New System.Drawing.Size(150, 22)
        Me.chkSend2HTML.TabIndex = 8
        Me.chkSend2HTML.Text = "Send to HTML List"
        Me.ToolTip1.SetToolTip(Me.chkSend2HTML, "Create an IEB list in the browser")
        Me.chkSend2HTML.UseVisualStyleBackColor = True
        '
        'chkSendTo3DV
        '
        Me.chkSendTo3DV.AutoSize = True
        Me.chkSendTo3DV.Location = New System.Drawing.Point(193, 616)
        Me.chkSendTo3DV.Name = "chkSendTo3DV"
        Me.chkSendTo3DV.Size = New System.Drawing.Size(149, 22)
        Me.chkSendTo3DV.TabIndex = 7
        Me.chkSendTo3DV.Text = "Send to 3D Viewer"
        Me.ToolTip1.SetToolTip(Me.chkSendTo3DV, "Create an IEB 3D view")
        Me.chkSendTo3DV.UseVisualStyleBackColor = True
        '
        'chkSend2Map
        '
        Me.chkSend2Map.AutoSize = True
        Me.chkSend2Map.Checked = True
        Me.chkSend2Map.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSend2Map.Location = New System.Drawing.Point(361, 616)
        Me.chkSend2Map.Name = "chkSend2Map"
        Me.chkSend2Map.Size = New System.Drawing.Size(114, 22)
        Me.chkSend2Map.TabIndex = 6
        Me.chkSend2Map.Text = "Send to MAP"
        Me.ToolTip1.SetToolTip(Me.chkSend2Map, "Create an IEB Map")
        Me.chkSend2Map.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dtpStart)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.dtpEnd)
        Me.GroupBox4.Controls.Add(Me.chkAllDates)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(9, 349)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(606, 80)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Date selections"
        '
        'dtpStart
        '
        Me.dtpStart.Enabled = False
        Me.dtpStart.Location = New System.Drawing.Point(239, 46)
        Me.dtpStart.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.dtpStart.MinDate = New Date(1970, 1, 1, 0, 0, 0, 0)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(164, 24)
        Me.dtpStart.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dtpStart, "Start fo date range (01/01/1970)")
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(423, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(166, 18)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Latest Date (UTC)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(237, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(166, 18)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Earliest Date (UTC)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpEnd
        '
        Me.dtpEnd.Enabled = False
        Me.dtpEnd.Location = New System.Drawing.Point(426, 46)
        Me.dtpEnd.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.dtpEnd.MinDate = New Date(1970, 1, 1, 0, 0, 0, 0)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(164, 24)
        Me.dtpEnd.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.dtpEnd, "End of date range")
        '
        'chkAllDates
        '
        Me.chkAllDates.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkAllDates.Checked = True
        Me.chkAllDates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllDates.ForeColor = System.Drawing.Color.White
        Me.chkAllDates.Location = New System.Drawing.Point(6, 19)
        Me.chkAllDates.Name = "chkAllDates"
        Me.chkAllDates.Size = New System.Drawing.Size(104, 47)
        Me.chkAllDates.TabIndex = 0
        Me.chkAllDates.Text = "All Available"
        Me.chkAllDates.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkAllDates, "Use all available dates if checked")
        Me.chkAllDates.UseVisualStyleBackColor = True
        '
        'cmdSend
        '
        Me.cmdSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.ForeColor = System.Drawing.Color.Black
        Me.cmdSend.Location = New System.Drawing.Point(461, 647)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(146, 65)
        Me.cmdSend.TabIndex = 13
        Me.cmdSend.Text = "&Send"
        Me.ToolTip1.SetToolTip(Me.cmdSend, "Do the business!")
        Me.cmdSend.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboMapType)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.txtMapCaption)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtHTMLSubTitle)
        Me.GroupBox3.Controls.Add(Me.txtHTMLTitle)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.chkPB)
        Me.GroupBox3.Controls.Add(Me.cboPriority)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.cboNumEvents)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(9, 435)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(609, 175)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Display Settings"
        '
        'cboMapType
        '
        Me.cboMapType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMapType.FormattingEnabled = True
        Me.cboMapType.Items.AddRange(New Object() {"Hybrid", "Satellite", "Terrain", "Road Map"})
        Me.cboMapType.Location = New System.Drawing.Point(360, 13)
        Me.cboMapType.Name = "cboMapType"
        Me.cboMapType.Size = New System.Drawing.Size(239, 26)
        Me.cboMapType.TabIndex = 13
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(249, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(105, 18)
        Me.Label30.TabIndex = 12
        Me.Label30.Text = "Map Type"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMapCaption
        '
        Me.txtMapCaption.Location = New System.Drawing.Point(329, 69)
        Me.txtMapCaption.MaxLength = 25
        Me.txtMapCaption.Name = "txtMapCaption"
        Me.txtMapCaption.Size = New System.Drawing.Size(270, 24)
        Me.txtMapCaption.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtMapCaption, "Optional. Not required.")
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(218, 72)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(105, 18)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "Map Caption"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHTMLSubTitle
        '
        Me.txtHTMLSubTitle.Location = New System.Drawing.Point(88, 143)
        Me.txtHTMLSubTitle.Name = "txtHTMLSubTitle"
        Me.txtHTMLSubTitle.Size = New System.Drawing.Size(513, 24)
        Me.txtHTMLSubTitle.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtHTMLSubTitle, "Leaving the box blank send the default sub-title style")
        '
        'txtHTMLTitle
        '
        Me.txtHTMLTitle.Location = New System.Drawing.Point(88, 116)
        Me.txtHTMLTitle.Name = "txtHTMLTitle"
        Me.txtHTMLTitle.Size = New System.Drawing.Size(513, 24)
        Me.txtHTMLTitle.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtHTMLTitle, "Leaving the box blank send the default title style")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(14, 146)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 18)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Sub-Title"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(14, 119)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 18)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Title"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Khaki
        Me.Label2.Location = New System.Drawing.Point(15, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(583, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Text for HTML Lists only (comma, dash, colon and space only.) Leave these blank to" &
    " use the defaults."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPB
        '
        Me.chkPB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPB.ForeColor = System.Drawing.Color.White
        Me.chkPB.Location = New System.Drawing.Point(329, 42)
        Me.chkPB.Name = "chkPB"
        Me.chkPB.Size = New System.Drawing.Size(270, 21)
        Me.chkPB.TabIndex = 2
        Me.chkPB.Text = "Show Tectonic Plates"
        Me.chkPB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkPB, "f checked")
        Me.chkPB.UseVisualStyleBackColor = True
        '
        'cboPriority
        '
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriority.FormattingEnabled = True
        Me.cboPriority.Items.AddRange(New Object() {"Newer", "Larger"})
        Me.cboPriority.Location = New System.Drawing.Point(91, 59)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.Size = New System.Drawing.Size(121, 26)
        Me.cboPriority.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(11, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 38)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Display priority"
        '
        'cboNumEvents
        '
        Me.cboNumEvents.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumEvents.FormattingEnabled = True
        Me.cboNumEvents.Items.AddRange(New Object() {"20", "50", "100", "200", "300", "400", "500", "600", "700", "800", "900", "1000", "1500", "2000", "2500", "3000", "3500", "4000", "4500", "5000"})
        Me.cboNumEvents.Location = New System.Drawing.Point(91, 23)
        Me.cboNumEvents.Name = "cboNumEvents"
        Me.cboNumEvents.Size = New System.Drawing.Size(121, 26)
        Me.cboNumEvents.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(11, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 36)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Number of events"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkAllMags)
        Me.GroupBox2.Controls.Add(Me.nudMagMax)
        Me.GroupBox2.Controls.Add(Me.nudMagMin)
        Me.GroupBox2.Controls.Add(Me.chkAllDepths)
        Me.GroupBox2.Controls.Add(Me.nudMaxDepth)
        Me.GroupBox2.Controls.Add(Me.nudMinDepth)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(9, 260)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(609, 83)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Magnitude and Depth"
        '
        'chkAllMags
        '
        Me.chkAllMags.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkAllMags.Checked = True
        Me.chkAllMags.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllMags.ForeColor = System.Drawing.Color.White
        Me.chkAllMags.Location = New System.Drawing.Point(3, 17)
        Me.chkAllMags.Name = "chkAllMags"
        Me.chkAllMags.Size = New System.Drawing.Size(92, 47)
        Me.chkAllMags.TabIndex = 0
        Me.chkAllMags.Text = "All Mags"
        Me.chkAllMags.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkAllMags, "Use the default all magnitudes if checked.")
        Me.chkAllMags.UseVisualStyleBackColor = True
        '
        'nudMagMax
        '
        Me.nudMagMax.DecimalPlaces = 1
        Me.nudMagMax.Enabled = False
        Me.nudMagMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMagMax.Location = New System.Drawing.Point(203, 44)
        Me.nudMagMax.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMagMax.Name = "nudMagMax"
        Me.nudMagMax.Size = New System.Drawing.Size(59, 24)
        Me.nudMagMax.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.nudMagMax, "From 0 to 10")
        Me.nudMagMax.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nudMagMin
        '
        Me.nudMagMin.DecimalPlaces = 1
        Me.nudMagMin.Enabled = False
        Me.nudMagMin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMagMin.Location = New System.Drawing.Point(105, 44)
        Me.nudMagMin.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudMagMin.Name = "nudMagMin"
        Me.nudMagMin.Size = New System.Drawing.Size(59, 24)
        Me.nudMagMin.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nudMagMin, "From 0 to 9")
        Me.nudMagMin.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'chkAllDepths
        '
        Me.chkAllDepths.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkAllDepths.Checked = True
        Me.chkAllDepths.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllDepths.ForeColor = System.Drawing.Color.White
        Me.chkAllDepths.Location = New System.Drawing.Point(286, 17)
        Me.chkAllDepths.Name = "chkAllDepths"
        Me.chkAllDepths.Size = New System.Drawing.Size(102, 47)
        Me.chkAllDepths.TabIndex = 3
        Me.chkAllDepths.Text = "All Depths"
        Me.chkAllDepths.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkAllDepths, "Use the default all depths if checked")
        Me.chkAllDepths.UseVisualStyleBackColor = True
        '
        'nudMaxDepth
        '
        Me.nudMaxDepth.Enabled = False
        Me.nudMaxDepth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMaxDepth.Location = New System.Drawing.Point(506, 44)
        Me.nudMaxDepth.Maximum = New Decimal(New Integer() {900, 0, 0, 0})
        Me.nudMaxDepth.Name = "nudMaxDepth"
        Me.nudMaxDepth.Size = New System.Drawing.Size(87, 24)
        Me.nudMaxDepth.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.nudMaxDepth, "from 0 to 900")
        Me.nudMaxDepth.Value = New Decimal(New Integer() {900, 0, 0, 0})
        '
        'nudMinDepth
        '
        Me.nudMinDepth.Enabled = False
        Me.nudMinDepth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMinDepth.Location = New System.Drawing.Point(394, 44)
        Me.nudMinDepth.Maximum = New Decimal(New Integer() {890, 0, 0, 0})
        Me.nudMinDepth.Name = "nudMinDepth"
        Me.nudMinDepth.Size = New System.Drawing.Size(87, 24)
        Me.nudMinDepth.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.nudMinDepth, "From 0 to 890")
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(498, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 18)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Max Depth"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(381, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 18)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Min Depth"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(196, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 18)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Max Mag"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(97, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 18)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Min Mag"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(9, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(609, 228)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Latitude and Longitude Boxes"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabManual)
        Me.TabControl1.Controls.Add(Me.tabEpicent)
        Me.TabControl1.Controls.Add(Me.tabSaved)
        Me.TabControl1.Location = New System.Drawing.Point(3, 23)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(600, 201)
        Me.TabControl1.TabIndex = 12
        '
        'tabManual
        '
        Me.tabManual.BackColor = System.Drawing.Color.LightSlateGray
        Me.tabManual.Controls.Add(Me.lblTooSmall)
        Me.tabManual.Controls.Add(Me.lblTooBig)
        Me.tabManual.Controls.Add(Me.lblLonLimit)
        Me.tabManual.Controls.Add(Me.lblLatLimit)
        Me.tabManual.Controls.Add(Me.cmdSaveShape)
        Me.tabManual.Controls.Add(Me.cmdHelp)
        Me.tabManual.Controls.Add(Me.Label18)
        Me.tabManual.Controls.Add(Me.Label15)
        Me.tabManual.Controls.Add(Me.txtLonMax)
        Me.tabManual.Controls.Add(Me.Label6)
        Me.tabManual.Controls.Add(Me.txtLonMin)
        Me.tabManual.Controls.Add(Me.Label5)
        Me.tabManual.Controls.Add(Me.txtLatMax)
        Me.tabManual.Controls.Add(Me.Label4)
        Me.tabManual.Controls.Add(Me.txtLatMin)
        Me.tabManual.Controls.Add(Me.Label3)
        Me.tabManual.Location = New System.Drawing.Point(4, 27)
        Me.tabManual.Name = "tabManual"
        Me.tabManual.Padding = New System.Windows.Forms.Padding(3)
        Me.tabManual.Size = New System.Drawing.Size(592, 170)
        Me.tabManual.TabIndex = 0
        Me.tabManual.Text = "Lat/Lon Box Input"
        '
        'lblTooSmall
        '
        Me.lblTooSmall.BackColor = System.Drawing.Color.Plum
        Me.lblTooSmall.Location = New System.Drawing.Point(6, 127)
        Me.lblTooSmall.Name = "lblTooSmall"
        Me.lblTooSmall.Size = New System.Drawing.Size(112, 34)
        Me.lblTooSmall.TabIndex = 27
        Me.lblTooSmall.Text = "* Small 3D*"
        Me.lblTooSmall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTooSmall, "Indicates that the current settings may be too small to dispay properly in the 3" &
        "D viewer")
        Me.lblTooSmall.Visible = False
        '
        'lblTooBig
        '
        Me.lblTooBig.BackColor = System.Drawing.Color.Plum
        Me.lblTooBig.Location = New System.Drawing.Point(470, 127)
        Me.lblTooBig.Name = "lblTooBig"
        Me.lblTooBig.Size = New System.Drawing.Size(112, 34)
        Me.lblTooBig.TabIndex = 26
        Me.lblTooBig.Text = "* Big 3D*"
        Me.lblTooBig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTooBig, "Indicates that the current settings may be too big to dispay properly in the 3D " &
        "viewer")
        Me.lblTooBig.Visible = False
        '
        'lblLonLimit
        '
        Me.lblLonLimit.BackColor = System.Drawing.Color.Firebrick
        Me.lblLonLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLonLimit.ForeColor = System.Drawing.Color.White
        Me.lblLonLimit.Location = New System.Drawing.Point(8, 91)
        Me.lblLonLimit.Name = "lblLonLimit"
        Me.lblLonLimit.Size = New System.Drawing.Size(187, 27)
        Me.lblLonLimit.TabIndex = 25
        Me.lblLonLimit.Text = " * Longitude Limits Reached *"
        Me.lblLonLimit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLonLimit.Visible = False
        '
        'lblLatLimit
        '
        Me.lblLatLimit.BackColor = System.Drawing.Color.Firebrick
        Me.lblLatLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLatLimit.ForeColor = System.Drawing.Color.White
        Me.lblLatLimit.Location = New System.Drawing.Point(395, 91)
        Me.lblLatLimit.Name = "lblLatLimit"
        Me.lblLatLimit.Size = New System.Drawing.Size(187, 27)
        Me.lblLatLimit.TabIndex = 24
        Me.lblLatLimit.Text = " * Latitude Limits Reached *"
        Me.lblLatLimit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLatLimit.Visible = False
        '
        'cmdSaveShape
        '
        Me.cmdSaveShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveShape.Location = New System.Drawing.Point(448, 13)
        Me.cmdSaveShape.Name = "cmdSaveShape"
        Me.cmdSaveShape.Size = New System.Drawing.Size(83, 27)
        Me.cmdSaveShape.TabIndex = 23
        Me.cmdSaveShape.Text = "Save to list"
        Me.ToolTip1.SetToolTip(Me.cmdSaveShape, "Save these coordinates")
        Me.cmdSaveShape.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.FlatAppearance.BorderSize = 0
        Me.cmdHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHelp.Image = My.Resources.Resources.help_32
        Me.cmdHelp.Location = New System.Drawing.Point(544, 5)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(42, 42)
        Me.cmdHelp.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.cmdHelp, "Launches the help page on the Internet.")
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label18.Location = New System.Drawing.Point(6, 7)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(160, 43)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Leave a box blank to use the min or max value"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label15.Location = New System.Drawing.Point(30, 140)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(529, 22)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "It is not possible to use latitudes < -88.92 or > 88.92"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLonMax
        '
        Me.txtLonMax.Location = New System.Drawing.Point(314, 61)
        Me.txtLonMax.Name = "txtLonMax"
        Me.txtLonMax.Size = New System.Drawing.Size(122, 24)
        Me.txtLonMax.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtLonMax, "The most easterly co-ordinate. If West of the Meridian must be negative")
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(442, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 18)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Max Lon (E)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLonMin
        '
        Me.txtLonMin.Location = New System.Drawing.Point(139, 61)
        Me.txtLonMin.Name = "txtLonMin"
        Me.txtLonMin.Size = New System.Drawing.Size(122, 24)
        Me.txtLonMin.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txtLonMin, "The most westerly co-ordinate. If West of the Meridian must be negative")
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(16, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 51)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Min Lon (W)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLatMax
        '
        Me.txtLatMax.Location = New System.Drawing.Point(225, 31)
        Me.txtLatMax.Name = "txtLatMax"
        Me.txtLatMax.Size = New System.Drawing.Size(122, 24)
        Me.txtLatMax.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtLatMax, "The most northerly co-ordinate. If below equator must be negative")
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(222, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Max Latitude (N)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLatMin
        '
        Me.txtLatMin.Location = New System.Drawing.Point(225, 91)
        Me.txtLatMin.Name = "txtLatMin"
        Me.txtLatMin.Size = New System.Drawing.Size(122, 24)
        Me.txtLatMin.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtLatMin, "The most southerly co-ordinate. If below equator must be negative")
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(226, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 23)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Min Latitude (S)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabEpicent
        '
        Me.tabEpicent.BackColor = System.Drawing.Color.LightSlateGray
        Me.tabEpicent.Controls.Add(Me.lblDimsWarning)
        Me.tabEpicent.Controls.Add(Me.Label28)
        Me.tabEpicent.Controls.Add(Me.trbarSpread)
        Me.tabEpicent.Controls.Add(Me.Label27)
        Me.tabEpicent.Controls.Add(Me.nudLonSpread)
        Me.tabEpicent.Controls.Add(Me.Label26)
        Me.tabEpicent.Controls.Add(Me.Label25)
        Me.tabEpicent.Controls.Add(Me.Label24)
        Me.tabEpicent.Controls.Add(Me.txtLongitude)
        Me.tabEpicent.Controls.Add(Me.Label23)
        Me.tabEpicent.Controls.Add(Me.Label22)
        Me.tabEpicent.Controls.Add(Me.txtLatitude)
        Me.tabEpicent.Controls.Add(Me.nudLatSpread)
        Me.tabEpicent.Location = New System.Drawing.Point(4, 27)
        Me.tabEpicent.Name = "tabEpicent"
        Me.tabEpicent.Size = New System.Drawing.Size(592, 170)
        Me.tabEpicent.TabIndex = 2
        Me.tabEpicent.Text = "Epicentre Input"
        '
        'lblDimsWarning
        '
        Me.lblDimsWarning.BackColor = System.Drawing.Color.Firebrick
        Me.lblDimsWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDimsWarning.ForeColor = System.Drawing.Color.White
        Me.lblDimsWarning.Location = New System.Drawing.Point(321, 45)
        Me.lblDimsWarning.Name = "lblDimsWarning"
        Me.lblDimsWarning.Size = New System.Drawing.Size(213, 27)
        Me.lblDimsWarning.TabIndex = 12
        Me.lblDimsWarning.Text = " * Dimensions Limits Reached *"
        Me.lblDimsWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDimsWarning.Visible = False
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Khaki
        Me.Label28.Location = New System.Drawing.Point(358, 105)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(177, 56)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "The spread will be equally divided North/South and East/West. If you require a di" &
    "fferential spread use the Lat/Lon input."
        '
        'trbarSpread
        '
        Me.trbarSpread.BackColor = System.Drawing.Color.Lavender
        Me.trbarSpread.LargeChange = 1
        Me.trbarSpread.Location = New System.Drawing.Point(539, 3)
        Me.trbarSpread.Maximum = 15
        Me.trbarSpread.Minimum = 1
        Me.trbarSpread.Name = "trbarSpread"
        Me.trbarSpread.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trbarSpread.Size = New System.Drawing.Size(50, 164)
        Me.trbarSpread.TabIndex = 4
        Me.trbarSpread.TabStop = False
        Me.trbarSpread.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.ToolTip1.SetToolTip(Me.trbarSpread, "Sets both spreads to a max 15 degrees")
        Me.trbarSpread.Value = 1
        '
        'Label27
        '
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(361, 80)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 21)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Spread"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLonSpread
        '
        Me.nudLonSpread.DecimalPlaces = 2
        Me.nudLonSpread.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudLonSpread.Location = New System.Drawing.Point(445, 79)
        Me.nudLonSpread.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudLonSpread.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLonSpread.Name = "nudLonSpread"
        Me.nudLonSpread.Size = New System.Drawing.Size(61, 24)
        Me.nudLonSpread.TabIndex = 3
        Me.nudLonSpread.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(361, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(78, 21)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Spread"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Khaki
        Me.Label25.Location = New System.Drawing.Point(125, 105)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(177, 56)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "e.g -166.567 or 44° 9' 5'' E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or 77° 00" &
    "′ 32″ W Do not use" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "this box if the other has Lat" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Lon."
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(10, 80)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(102, 21)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Longitude"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLongitude
        '
        Me.txtLongitude.Location = New System.Drawing.Point(118, 78)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.Size = New System.Drawing.Size(146, 24)
        Me.txtLongitude.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(10, 14)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(102, 21)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Latitude"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Khaki
        Me.Label22.Location = New System.Drawing.Point(125, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(177, 34)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "e.g -23.567 or 33° 11' 35'' S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or 38° 53′ 23″ N, 77° 00′ 32″ W"
        '
        'txtLatitude
        '
        Me.txtLatitude.Location = New System.Drawing.Point(118, 12)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.Size = New System.Drawing.Size(229, 24)
        Me.txtLatitude.TabIndex = 0
        '
        'nudLatSpread
        '
        Me.nudLatSpread.DecimalPlaces = 2
        Me.nudLatSpread.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudLatSpread.Location = New System.Drawing.Point(445, 14)
        Me.nudLatSpread.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudLatSpread.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLatSpread.Name = "nudLatSpread"
        Me.nudLatSpread.Size = New System.Drawing.Size(61, 24)
        Me.nudLatSpread.TabIndex = 2
        Me.nudLatSpread.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tabSaved
        '
        Me.tabSaved.BackColor = System.Drawing.Color.LightSlateGray
        Me.tabSaved.Controls.Add(Me.cmdImportShapes)
        Me.tabSaved.Controls.Add(Me.cmdDelCurrentShape)
        Me.tabSaved.Controls.Add(Me.cmdRebuildShapes)
        Me.tabSaved.Controls.Add(Me.cmdFillBoxes)
        Me.tabSaved.Controls.Add(Me.Label20)
        Me.tabSaved.Controls.Add(Me.Label19)
        Me.tabSaved.Controls.Add(Me.cboAreaShapes)
        Me.tabSaved.Controls.Add(Me.cmdEdit)
        Me.tabSaved.Location = New System.Drawing.Point(4, 27)
        Me.tabSaved.Name = "tabSaved"
        Me.tabSaved.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSaved.Size = New System.Drawing.Size(592, 170)
        Me.tabSaved.TabIndex = 1
        Me.tabSaved.Text = "Saved and Popular Areas"
        '
        'cmdImportShapes
        '
        Me.cmdImportShapes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdImportShapes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImportShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportShapes.ForeColor = System.Drawing.Color.Black
        Me.cmdImportShapes.Location = New System.Drawing.Point(332, 59)
        Me.cmdImportShapes.Name = "cmdImportShapes"
        Me.cmdImportShapes.Size = New System.Drawing.Size(206, 25)
        Me.cmdImportShapes.TabIndex = 7
        Me.cmdImportShapes.Text = "&Import a list"
        Me.ToolTip1.SetToolTip(Me.cmdImportShapes, "Imports a list of shapes to your current file.")
        Me.cmdImportShapes.UseVisualStyleBackColor = True
        '
        'cmdDelCurrentShape
        '
        Me.cmdDelCurrentShape.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdDelCurrentShape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelCurrentShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelCurrentShape.ForeColor = System.Drawing.Color.Black
        Me.cmdDelCurrentShape.Location = New System.Drawing.Point(332, 31)
        Me.cmdDelCurrentShape.Name = "cmdDelCurrentShape"
        Me.cmdDelCurrentShape.Size = New System.Drawing.Size(254, 25)
        Me.cmdDelCurrentShape.TabIndex = 5
        Me.cmdDelCurrentShape.Text = "&Delete the current shape"
        Me.ToolTip1.SetToolTip(Me.cmdDelCurrentShape, "Deletes the shape name currently in the selection box below.")
        Me.cmdDelCurrentShape.UseVisualStyleBackColor = True
        '
        'cmdRebuildShapes
        '
        Me.cmdRebuildShapes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRebuildShapes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRebuildShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRebuildShapes.ForeColor = System.Drawing.Color.Black
        Me.cmdRebuildShapes.Location = New System.Drawing.Point(332, 3)
        Me.cmdRebuildShapes.Name = "cmdRebuildShapes"
        Me.cmdRebuildShapes.Size = New System.Drawing.Size(254, 25)
        Me.cmdRebuildShapes.TabIndex = 4
        Me.cmdRebuildShapes.Text = "&Rebuild the area shapes"
        Me.cmdRebuildShapes.UseVisualStyleBackColor = True
        '
        'cmdFillBoxes
        '
        Me.cmdFillBoxes.Location = New System.Drawing.Point(332, 141)
        Me.cmdFillBoxes.Name = "cmdFillBoxes"
        Me.cmdFillBoxes.Size = New System.Drawing.Size(254, 26)
        Me.cmdFillBoxes.TabIndex = 3
        Me.cmdFillBoxes.Text = "&Fill the boxes"
        Me.ToolTip1.SetToolTip(Me.cmdFillBoxes, "Puts the coordinates of the selected shape into the other tab.")
        Me.cmdFillBoxes.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Khaki
        Me.Label20.Location = New System.Drawing.Point(3, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(289, 164)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(341, 90)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(186, 18)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Select a shape from the list"
        '
        'cboAreaShapes
        '
        Me.cboAreaShapes.FormattingEnabled = True
        Me.cboAreaShapes.Location = New System.Drawing.Point(332, 111)
        Me.cboAreaShapes.Name = "cboAreaShapes"
        Me.cboAreaShapes.Size = New System.Drawing.Size(254, 26)
        Me.cboAreaShapes.Sorted = True
        Me.cboAreaShapes.TabIndex = 0
        '
        'cmdEdit
        '
        Me.cmdEdit.FlatAppearance.BorderSize = 0
        Me.cmdEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.White
        Me.cmdEdit.Image = My.Resources.Resources.edit_16_nb
        Me.cmdEdit.Location = New System.Drawing.Point(561, 62)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(21, 19)
        Me.cmdEdit.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdEdit, "Open the file for editng.")
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Khaki
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(623, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Provides an interface to the IRIS Earthquake Browser. (This is not an IRIS produc" &
    "t)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 250
        '
        'IEBUrlBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(629, 752)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "IEBUrlBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IRIS Earthquake Browser URL Builder (By CynoZa)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nudMagMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMagMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinDepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabManual.ResumeLayout(False)
        Me.tabManual.PerformLayout()
        Me.tabEpicent.ResumeLayout(False)
        Me.tabEpicent.PerformLayout()
        CType(Me.trbarSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLonSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLatSpread, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSaved.ResumeLayout(False)
        Me.tabSaved.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
