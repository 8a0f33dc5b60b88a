Partial Class frmStarPrints
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStarPrints))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.cmdDocprint = New System.Windows.Forms.Button
        Me.cmdSendattachment = New System.Windows.Forms.Button
        Me.picStars = New System.Windows.Forms.PictureBox
        Me.cmdDocuments = New System.Windows.Forms.Button
        Me.cmdUDLists = New System.Windows.Forms.Button
        Me.cmdGeneth = New System.Windows.Forms.Button
        Me.cmdCosts = New System.Windows.Forms.Button
        Me.CmdFRF = New System.Windows.Forms.Button
        Me.cmdStudents = New System.Windows.Forms.Button
        Me.cmdCourses = New System.Windows.Forms.Button
        Me.cmdLists = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.optNo = New System.Windows.Forms.RadioButton
        Me.optYes = New System.Windows.Forms.RadioButton
        Me.cmdAll = New System.Windows.Forms.Button
        Me.cmdGeneratecourses = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optFinancials = New System.Windows.Forms.RadioButton
        Me.optSimple = New System.Windows.Forms.RadioButton
        Me.optDates = New System.Windows.Forms.RadioButton
        Me.optResults = New System.Windows.Forms.RadioButton
        Me.grdSelcourses = New FlexCell.Grid
        Me.cmdSelectAll1 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.OptNo1 = New System.Windows.Forms.RadioButton
        Me.OptYes1 = New System.Windows.Forms.RadioButton
        Me.cmdGenerateCourseLists = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.optBoxes1 = New System.Windows.Forms.RadioButton
        Me.optBoxes2 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.optComments1 = New System.Windows.Forms.RadioButton
        Me.optComments2 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optSort3 = New System.Windows.Forms.RadioButton
        Me.optSort1 = New System.Windows.Forms.RadioButton
        Me.optSort2 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optAssessments1 = New System.Windows.Forms.RadioButton
        Me.optAssessments2 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblKid = New System.Windows.Forms.Label
        Me.cmdGenerateStudentLists = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.optOrderBy1 = New System.Windows.Forms.RadioButton
        Me.optOrderBy2 = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.optPrintFormat1 = New System.Windows.Forms.RadioButton
        Me.optPrintFormat2 = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.optInclude6 = New System.Windows.Forms.RadioButton
        Me.optInclude5 = New System.Windows.Forms.RadioButton
        Me.optInclude3 = New System.Windows.Forms.RadioButton
        Me.optInclude4 = New System.Windows.Forms.RadioButton
        Me.optInclude1 = New System.Windows.Forms.RadioButton
        Me.optInclude2 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.grpFaults2 = New System.Windows.Forms.GroupBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.lstMissingoutcomes = New System.Windows.Forms.ListBox
        Me.lstMissingunits = New System.Windows.Forms.ListBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lstFaults = New System.Windows.Forms.ListBox
        Me.grpProgress = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.picDot = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.grdHold2 = New FlexCell.Grid
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmdGenerateFRF = New System.Windows.Forms.Button
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label59 = New System.Windows.Forms.Label
        Me.lstCategories = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.chkAnal = New System.Windows.Forms.CheckBox
        Me.optAnal3 = New System.Windows.Forms.RadioButton
        Me.optAnal1 = New System.Windows.Forms.RadioButton
        Me.optAnal2 = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdAnalysis = New System.Windows.Forms.Button
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label47 = New System.Windows.Forms.Label
        Me.grdCourses = New FlexCell.Grid
        Me.Button10 = New System.Windows.Forms.Button
        Me.grpCourses = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtEnd = New System.Windows.Forms.TextBox
        Me.optCurrent = New System.Windows.Forms.RadioButton
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.optStudents = New System.Windows.Forms.RadioButton
        Me.optCourses = New System.Windows.Forms.RadioButton
        Me.grpKids = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.optByyear = New System.Windows.Forms.RadioButton
        Me.chkSeparate = New System.Windows.Forms.CheckBox
        Me.chk14 = New System.Windows.Forms.CheckBox
        Me.chk13 = New System.Windows.Forms.CheckBox
        Me.chk11 = New System.Windows.Forms.CheckBox
        Me.chk12 = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.optLandscape = New System.Windows.Forms.RadioButton
        Me.optPortrait = New System.Windows.Forms.RadioButton
        Me.grdUDLists = New FlexCell.Grid
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtListtitle = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cmdDeletelist = New System.Windows.Forms.Button
        Me.cmdNewlist = New System.Windows.Forms.Button
        Me.grdList = New FlexCell.Grid
        Me.Label44 = New System.Windows.Forms.Label
        Me.grdFields = New FlexCell.Grid
        Me.cmd2csv = New System.Windows.Forms.Button
        Me.cmdGenerate = New System.Windows.Forms.Button
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label58 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.optDocLandscape = New System.Windows.Forms.RadioButton
        Me.optDocPortrait = New System.Windows.Forms.RadioButton
        Me.rtb2 = New System.Windows.Forms.RichTextBox
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.grdData = New FlexCell.Grid
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.grdTables = New FlexCell.Grid
        Me.Button11 = New System.Windows.Forms.Button
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.grdDocs = New FlexCell.Grid
        Me.cmdNone = New System.Windows.Forms.Button
        Me.txtLogo = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.cmdDeldoc = New System.Windows.Forms.Button
        Me.cmdNewdoc = New System.Windows.Forms.Button
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.optStudent = New System.Windows.Forms.RadioButton
        Me.optCourse = New System.Windows.Forms.RadioButton
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.TabControl5 = New System.Windows.Forms.TabControl
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Button12 = New System.Windows.Forms.Button
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.cmbFontsize = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.cmbFontName = New System.Windows.Forms.ComboBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.optLogoright = New System.Windows.Forms.RadioButton
        Me.optLogocentre = New System.Windows.Forms.RadioButton
        Me.optLogoleft = New System.Windows.Forms.RadioButton
        Me.Label53 = New System.Windows.Forms.Label
        Me.Button16 = New System.Windows.Forms.Button
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Label56 = New System.Windows.Forms.Label
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Button21 = New System.Windows.Forms.Button
        Me.Label57 = New System.Windows.Forms.Label
        Me.rtbDoc = New System.Windows.Forms.RichTextBox
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.C1PrintPreview1 = New C1.Win.C1PrintPreview.C1PrintPreview
        Me.cpd1 = New C1.C1PrintDocument.C1PrintDocument
        Me.c1pBtnFilePrint1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnPageSetup1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnMouseZoom1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnMouseZoomOut1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnMouseSelect1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnGoFirst1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnGoPrev1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnGoNext1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnGoLast1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnSeparator4 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.cmdEmails = New System.Windows.Forms.Button
        Me.cmdPDF = New System.Windows.Forms.Button
        Me.grdHold = New FlexCell.Grid
        Me.cpp1 = New C1.Win.C1PrintPreview.C1PrintPreview
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.panelEmails = New System.Windows.Forms.Panel
        Me.Button9 = New System.Windows.Forms.Button
        Me.txtProvider = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtSchoolemail = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtEmailMessage = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.cmdSendEmail = New System.Windows.Forms.Button
        Me.lblEmailDoc = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lstEmails = New System.Windows.Forms.ListBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Label60 = New System.Windows.Forms.Label
        Me.grdStudents = New FlexCell.Grid
        Me.cmdProcPrint = New System.Windows.Forms.Button
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.lstDocs = New System.Windows.Forms.ListBox
        Me.Grid1 = New FlexCell.Grid
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog
        Me.sfd1 = New System.Windows.Forms.SaveFileDialog
        Me.cdl1 = New System.Windows.Forms.ColorDialog
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.picStars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.grpFaults2.SuspendLayout()
        Me.grpProgress.SuspendLayout()
        CType(Me.picDot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.grpCourses.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.grpKids.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        CType(Me.C1PrintPreview1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.cpp1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        Me.panelEmails.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Black
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackgroundImage = CType(resources.GetObject("SplitContainer1.Panel1.BackgroundImage"), System.Drawing.Image)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdDocprint)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdSendattachment)
        Me.SplitContainer1.Panel1.Controls.Add(Me.picStars)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdDocuments)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdUDLists)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdGeneth)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdCosts)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CmdFRF)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdStudents)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdCourses)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdLists)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Black
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1054, 629)
        Me.SplitContainer1.SplitterDistance = 139
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 0
        '
        'cmdDocprint
        '
        Me.cmdDocprint.Location = New System.Drawing.Point(12, 415)
        Me.cmdDocprint.Name = "cmdDocprint"
        Me.cmdDocprint.Size = New System.Drawing.Size(115, 41)
        Me.cmdDocprint.TabIndex = 20
        Me.cmdDocprint.Text = "Print Documents"
        Me.cmdDocprint.UseVisualStyleBackColor = True
        '
        'cmdSendattachment
        '
        Me.cmdSendattachment.Location = New System.Drawing.Point(12, 462)
        Me.cmdSendattachment.Name = "cmdSendattachment"
        Me.cmdSendattachment.Size = New System.Drawing.Size(115, 41)
        Me.cmdSendattachment.TabIndex = 19
        Me.cmdSendattachment.Text = "Email an attachment"
        Me.cmdSendattachment.UseVisualStyleBackColor = True
        '
        'picStars
        '
        Me.picStars.Image = CType(resources.GetObject("picStars.Image"), System.Drawing.Image)
        Me.picStars.Location = New System.Drawing.Point(57, 581)
        Me.picStars.Name = "picStars"
        Me.picStars.Size = New System.Drawing.Size(58, 36)
        Me.picStars.TabIndex = 18
        Me.picStars.TabStop = False
        Me.picStars.Visible = False
        '
        'cmdDocuments
        '
        Me.cmdDocuments.Location = New System.Drawing.Point(12, 368)
        Me.cmdDocuments.Name = "cmdDocuments"
        Me.cmdDocuments.Size = New System.Drawing.Size(115, 41)
        Me.cmdDocuments.TabIndex = 7
        Me.cmdDocuments.Text = "Design Documents"
        Me.cmdDocuments.UseVisualStyleBackColor = True
        '
        'cmdUDLists
        '
        Me.cmdUDLists.Location = New System.Drawing.Point(12, 321)
        Me.cmdUDLists.Name = "cmdUDLists"
        Me.cmdUDLists.Size = New System.Drawing.Size(115, 41)
        Me.cmdUDLists.TabIndex = 6
        Me.cmdUDLists.Text = "User-defined Lists"
        Me.cmdUDLists.UseVisualStyleBackColor = True
        '
        'cmdGeneth
        '
        Me.cmdGeneth.Location = New System.Drawing.Point(12, 274)
        Me.cmdGeneth.Name = "cmdGeneth"
        Me.cmdGeneth.Size = New System.Drawing.Size(115, 41)
        Me.cmdGeneth.TabIndex = 5
        Me.cmdGeneth.Text = "Gender/Ethnicty Analysis"
        Me.cmdGeneth.UseVisualStyleBackColor = True
        '
        'cmdCosts
        '
        Me.cmdCosts.Location = New System.Drawing.Point(12, 227)
        Me.cmdCosts.Name = "cmdCosts"
        Me.cmdCosts.Size = New System.Drawing.Size(115, 41)
        Me.cmdCosts.TabIndex = 4
        Me.cmdCosts.Text = "Financial Summary"
        Me.cmdCosts.UseVisualStyleBackColor = True
        '
        'CmdFRF
        '
        Me.CmdFRF.Location = New System.Drawing.Point(12, 180)
        Me.CmdFRF.Name = "CmdFRF"
        Me.CmdFRF.Size = New System.Drawing.Size(115, 41)
        Me.CmdFRF.TabIndex = 3
        Me.CmdFRF.Text = "Funding Report Form"
        Me.CmdFRF.UseVisualStyleBackColor = True
        '
        'cmdStudents
        '
        Me.cmdStudents.Location = New System.Drawing.Point(12, 133)
        Me.cmdStudents.Name = "cmdStudents"
        Me.cmdStudents.Size = New System.Drawing.Size(115, 41)
        Me.cmdStudents.TabIndex = 2
        Me.cmdStudents.Text = "Lists of Students"
        Me.cmdStudents.UseVisualStyleBackColor = True
        '
        'cmdCourses
        '
        Me.cmdCourses.Location = New System.Drawing.Point(12, 86)
        Me.cmdCourses.Name = "cmdCourses"
        Me.cmdCourses.Size = New System.Drawing.Size(115, 41)
        Me.cmdCourses.TabIndex = 1
        Me.cmdCourses.Text = "Lists of Courses"
        Me.cmdCourses.UseVisualStyleBackColor = True
        '
        'cmdLists
        '
        Me.cmdLists.Location = New System.Drawing.Point(12, 39)
        Me.cmdLists.Name = "cmdLists"
        Me.cmdLists.Size = New System.Drawing.Size(115, 41)
        Me.cmdLists.TabIndex = 0
        Me.cmdLists.Text = "Course Lists"
        Me.cmdLists.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage19)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(914, 629)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(906, 603)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Blank"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(906, 603)
        Me.Panel1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(906, 603)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Course lists"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Controls.Add(Me.GroupBox15)
        Me.Panel2.Controls.Add(Me.cmdAll)
        Me.Panel2.Controls.Add(Me.cmdGeneratecourses)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.optResults)
        Me.Panel2.Controls.Add(Me.grdSelcourses)
        Me.Panel2.Controls.Add(Me.cmdSelectAll1)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(900, 597)
        Me.Panel2.TabIndex = 1
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox15.Controls.Add(Me.optNo)
        Me.GroupBox15.Controls.Add(Me.optYes)
        Me.GroupBox15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox15.Location = New System.Drawing.Point(353, 203)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(188, 49)
        Me.GroupBox15.TabIndex = 16
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Include cancelled courses "
        '
        'optNo
        '
        Me.optNo.AutoSize = True
        Me.optNo.Location = New System.Drawing.Point(103, 23)
        Me.optNo.Name = "optNo"
        Me.optNo.Size = New System.Drawing.Size(39, 17)
        Me.optNo.TabIndex = 10
        Me.optNo.Text = "No"
        Me.optNo.UseVisualStyleBackColor = True
        '
        'optYes
        '
        Me.optYes.AutoSize = True
        Me.optYes.Location = New System.Drawing.Point(18, 23)
        Me.optYes.Name = "optYes"
        Me.optYes.Size = New System.Drawing.Size(43, 17)
        Me.optYes.TabIndex = 9
        Me.optYes.Text = "Yes"
        Me.optYes.UseVisualStyleBackColor = True
        '
        'cmdAll
        '
        Me.cmdAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAll.Location = New System.Drawing.Point(25, 519)
        Me.cmdAll.Name = "cmdAll"
        Me.cmdAll.Size = New System.Drawing.Size(295, 31)
        Me.cmdAll.TabIndex = 15
        Me.cmdAll.Text = "Select all courses"
        Me.cmdAll.UseVisualStyleBackColor = True
        '
        'cmdGeneratecourses
        '
        Me.cmdGeneratecourses.Location = New System.Drawing.Point(353, 263)
        Me.cmdGeneratecourses.Name = "cmdGeneratecourses"
        Me.cmdGeneratecourses.Size = New System.Drawing.Size(189, 27)
        Me.cmdGeneratecourses.TabIndex = 14
        Me.cmdGeneratecourses.Text = "Proceed to print preview"
        Me.cmdGeneratecourses.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox1.Controls.Add(Me.optFinancials)
        Me.GroupBox1.Controls.Add(Me.optSimple)
        Me.GroupBox1.Controls.Add(Me.optDates)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(353, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(188, 114)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Select the required list format "
        '
        'optFinancials
        '
        Me.optFinancials.AutoSize = True
        Me.optFinancials.Location = New System.Drawing.Point(18, 79)
        Me.optFinancials.Name = "optFinancials"
        Me.optFinancials.Size = New System.Drawing.Size(151, 17)
        Me.optFinancials.TabIndex = 10
        Me.optFinancials.Text = "List course financial details"
        Me.optFinancials.UseVisualStyleBackColor = True
        '
        'optSimple
        '
        Me.optSimple.AutoSize = True
        Me.optSimple.Checked = True
        Me.optSimple.Location = New System.Drawing.Point(18, 33)
        Me.optSimple.Name = "optSimple"
        Me.optSimple.Size = New System.Drawing.Size(117, 17)
        Me.optSimple.TabIndex = 7
        Me.optSimple.TabStop = True
        Me.optSimple.Text = "Simple list of names"
        Me.optSimple.UseVisualStyleBackColor = True
        '
        'optDates
        '
        Me.optDates.AutoSize = True
        Me.optDates.Location = New System.Drawing.Point(18, 56)
        Me.optDates.Name = "optDates"
        Me.optDates.Size = New System.Drawing.Size(143, 17)
        Me.optDates.TabIndex = 9
        Me.optDates.Text = "Include results and dates"
        Me.optDates.UseVisualStyleBackColor = True
        '
        'optResults
        '
        Me.optResults.AutoSize = True
        Me.optResults.Location = New System.Drawing.Point(591, 138)
        Me.optResults.Name = "optResults"
        Me.optResults.Size = New System.Drawing.Size(138, 17)
        Me.optResults.TabIndex = 8
        Me.optResults.Text = "Include students' results"
        Me.optResults.UseVisualStyleBackColor = True
        Me.optResults.Visible = False
        '
        'grdSelcourses
        '
        Me.grdSelcourses.AllowUserSort = True
        Me.grdSelcourses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdSelcourses.BackColorSel = System.Drawing.SystemColors.Control
        Me.grdSelcourses.CheckedImage = CType(resources.GetObject("grdSelcourses.CheckedImage"), System.Drawing.Bitmap)
        Me.grdSelcourses.Cols = 3
        Me.grdSelcourses.ExtendLastCol = True
        Me.grdSelcourses.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdSelcourses.Location = New System.Drawing.Point(25, 100)
        Me.grdSelcourses.Name = "grdSelcourses"
        Me.grdSelcourses.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdSelcourses.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdSelcourses.Size = New System.Drawing.Size(295, 413)
        Me.grdSelcourses.TabIndex = 12
        Me.grdSelcourses.UncheckedImage = CType(resources.GetObject("grdSelcourses.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmdSelectAll1
        '
        Me.cmdSelectAll1.Location = New System.Drawing.Point(67, 453)
        Me.cmdSelectAll1.Name = "cmdSelectAll1"
        Me.cmdSelectAll1.Size = New System.Drawing.Size(189, 27)
        Me.cmdSelectAll1.TabIndex = 11
        Me.cmdSelectAll1.Text = "Select ALL courses"
        Me.cmdSelectAll1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(22, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(298, 14)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Select those courses which you wish to have printed"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Individual Courses Lists"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(906, 603)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "List of courses"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.Controls.Add(Me.GroupBox16)
        Me.Panel3.Controls.Add(Me.cmdGenerateCourseLists)
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.GroupBox5)
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(906, 603)
        Me.Panel3.TabIndex = 1
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox16.Controls.Add(Me.OptNo1)
        Me.GroupBox16.Controls.Add(Me.OptYes1)
        Me.GroupBox16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox16.Location = New System.Drawing.Point(223, 209)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(188, 108)
        Me.GroupBox16.TabIndex = 19
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Include cancelled courses "
        '
        'OptNo1
        '
        Me.OptNo1.AutoSize = True
        Me.OptNo1.Location = New System.Drawing.Point(20, 55)
        Me.OptNo1.Name = "OptNo1"
        Me.OptNo1.Size = New System.Drawing.Size(39, 17)
        Me.OptNo1.TabIndex = 10
        Me.OptNo1.Text = "No"
        Me.OptNo1.UseVisualStyleBackColor = True
        '
        'OptYes1
        '
        Me.OptYes1.AutoSize = True
        Me.OptYes1.Location = New System.Drawing.Point(20, 32)
        Me.OptYes1.Name = "OptYes1"
        Me.OptYes1.Size = New System.Drawing.Size(43, 17)
        Me.OptYes1.TabIndex = 9
        Me.OptYes1.Text = "Yes"
        Me.OptYes1.UseVisualStyleBackColor = True
        '
        'cmdGenerateCourseLists
        '
        Me.cmdGenerateCourseLists.Location = New System.Drawing.Point(29, 326)
        Me.cmdGenerateCourseLists.Name = "cmdGenerateCourseLists"
        Me.cmdGenerateCourseLists.Size = New System.Drawing.Size(189, 27)
        Me.cmdGenerateCourseLists.TabIndex = 18
        Me.cmdGenerateCourseLists.Text = "Proceed to print preview"
        Me.cmdGenerateCourseLists.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optBoxes1)
        Me.GroupBox4.Controls.Add(Me.optBoxes2)
        Me.GroupBox4.Location = New System.Drawing.Point(417, 90)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(188, 94)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Include progress 'Tick boxes'"
        '
        'optBoxes1
        '
        Me.optBoxes1.AutoSize = True
        Me.optBoxes1.Checked = True
        Me.optBoxes1.Location = New System.Drawing.Point(21, 33)
        Me.optBoxes1.Name = "optBoxes1"
        Me.optBoxes1.Size = New System.Drawing.Size(60, 17)
        Me.optBoxes1.TabIndex = 12
        Me.optBoxes1.TabStop = True
        Me.optBoxes1.Text = "Include"
        Me.optBoxes1.UseVisualStyleBackColor = True
        '
        'optBoxes2
        '
        Me.optBoxes2.AutoSize = True
        Me.optBoxes2.Location = New System.Drawing.Point(21, 56)
        Me.optBoxes2.Name = "optBoxes2"
        Me.optBoxes2.Size = New System.Drawing.Size(63, 17)
        Me.optBoxes2.TabIndex = 13
        Me.optBoxes2.Text = "Exclude"
        Me.optBoxes2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.optComments1)
        Me.GroupBox5.Controls.Add(Me.optComments2)
        Me.GroupBox5.Location = New System.Drawing.Point(223, 90)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(188, 94)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Include Course Comments"
        '
        'optComments1
        '
        Me.optComments1.AutoSize = True
        Me.optComments1.Checked = True
        Me.optComments1.Location = New System.Drawing.Point(20, 33)
        Me.optComments1.Name = "optComments1"
        Me.optComments1.Size = New System.Drawing.Size(60, 17)
        Me.optComments1.TabIndex = 10
        Me.optComments1.TabStop = True
        Me.optComments1.Text = "Include"
        Me.optComments1.UseVisualStyleBackColor = True
        '
        'optComments2
        '
        Me.optComments2.AutoSize = True
        Me.optComments2.Location = New System.Drawing.Point(20, 56)
        Me.optComments2.Name = "optComments2"
        Me.optComments2.Size = New System.Drawing.Size(63, 17)
        Me.optComments2.TabIndex = 11
        Me.optComments2.Text = "Exclude"
        Me.optComments2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optSort3)
        Me.GroupBox3.Controls.Add(Me.optSort1)
        Me.GroupBox3.Controls.Add(Me.optSort2)
        Me.GroupBox3.Location = New System.Drawing.Point(29, 203)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(188, 114)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Printing sort order"
        '
        'optSort3
        '
        Me.optSort3.AutoSize = True
        Me.optSort3.Location = New System.Drawing.Point(18, 79)
        Me.optSort3.Name = "optSort3"
        Me.optSort3.Size = New System.Drawing.Size(110, 17)
        Me.optSort3.TabIndex = 10
        Me.optSort3.Text = "Sort on Start Date"
        Me.optSort3.UseVisualStyleBackColor = True
        '
        'optSort1
        '
        Me.optSort1.AutoSize = True
        Me.optSort1.Checked = True
        Me.optSort1.Location = New System.Drawing.Point(18, 33)
        Me.optSort1.Name = "optSort1"
        Me.optSort1.Size = New System.Drawing.Size(118, 17)
        Me.optSort1.TabIndex = 7
        Me.optSort1.TabStop = True
        Me.optSort1.Text = "Sort on Course Title"
        Me.optSort1.UseVisualStyleBackColor = True
        '
        'optSort2
        '
        Me.optSort2.AutoSize = True
        Me.optSort2.Location = New System.Drawing.Point(18, 56)
        Me.optSort2.Name = "optSort2"
        Me.optSort2.Size = New System.Drawing.Size(123, 17)
        Me.optSort2.TabIndex = 9
        Me.optSort2.Text = "Sort on Course Code"
        Me.optSort2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optAssessments1)
        Me.GroupBox2.Controls.Add(Me.optAssessments2)
        Me.GroupBox2.Location = New System.Drawing.Point(29, 90)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(188, 94)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Include details of assessments"
        '
        'optAssessments1
        '
        Me.optAssessments1.AutoSize = True
        Me.optAssessments1.Checked = True
        Me.optAssessments1.Location = New System.Drawing.Point(18, 33)
        Me.optAssessments1.Name = "optAssessments1"
        Me.optAssessments1.Size = New System.Drawing.Size(60, 17)
        Me.optAssessments1.TabIndex = 7
        Me.optAssessments1.TabStop = True
        Me.optAssessments1.Text = "Include"
        Me.optAssessments1.UseVisualStyleBackColor = True
        '
        'optAssessments2
        '
        Me.optAssessments2.AutoSize = True
        Me.optAssessments2.Location = New System.Drawing.Point(18, 56)
        Me.optAssessments2.Name = "optAssessments2"
        Me.optAssessments2.Size = New System.Drawing.Size(63, 17)
        Me.optAssessments2.TabIndex = 9
        Me.optAssessments2.Text = "Exclude"
        Me.optAssessments2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(195, 14)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "These lists will include ALL courses"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Individual Courses Lists"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(906, 603)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Students"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.Controls.Add(Me.lblKid)
        Me.Panel4.Controls.Add(Me.cmdGenerateStudentLists)
        Me.Panel4.Controls.Add(Me.GroupBox8)
        Me.Panel4.Controls.Add(Me.GroupBox7)
        Me.Panel4.Controls.Add(Me.GroupBox6)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(906, 603)
        Me.Panel4.TabIndex = 1
        '
        'lblKid
        '
        Me.lblKid.AutoSize = True
        Me.lblKid.Location = New System.Drawing.Point(244, 285)
        Me.lblKid.Name = "lblKid"
        Me.lblKid.Size = New System.Drawing.Size(32, 13)
        Me.lblKid.TabIndex = 22
        Me.lblKid.Text = "lblKid"
        '
        'cmdGenerateStudentLists
        '
        Me.cmdGenerateStudentLists.Location = New System.Drawing.Point(24, 321)
        Me.cmdGenerateStudentLists.Name = "cmdGenerateStudentLists"
        Me.cmdGenerateStudentLists.Size = New System.Drawing.Size(189, 27)
        Me.cmdGenerateStudentLists.TabIndex = 21
        Me.cmdGenerateStudentLists.Text = "Proceed to print preview"
        Me.cmdGenerateStudentLists.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.optOrderBy1)
        Me.GroupBox8.Controls.Add(Me.optOrderBy2)
        Me.GroupBox8.Location = New System.Drawing.Point(229, 53)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(188, 94)
        Me.GroupBox8.TabIndex = 20
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Order Students by"
        '
        'optOrderBy1
        '
        Me.optOrderBy1.AutoSize = True
        Me.optOrderBy1.Checked = True
        Me.optOrderBy1.Location = New System.Drawing.Point(18, 33)
        Me.optOrderBy1.Name = "optOrderBy1"
        Me.optOrderBy1.Size = New System.Drawing.Size(53, 17)
        Me.optOrderBy1.TabIndex = 7
        Me.optOrderBy1.TabStop = True
        Me.optOrderBy1.Text = "Name"
        Me.optOrderBy1.UseVisualStyleBackColor = True
        '
        'optOrderBy2
        '
        Me.optOrderBy2.AutoSize = True
        Me.optOrderBy2.Location = New System.Drawing.Point(18, 56)
        Me.optOrderBy2.Name = "optOrderBy2"
        Me.optOrderBy2.Size = New System.Drawing.Size(76, 17)
        Me.optOrderBy2.TabIndex = 9
        Me.optOrderBy2.Text = "Year Level"
        Me.optOrderBy2.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.optPrintFormat1)
        Me.GroupBox7.Controls.Add(Me.optPrintFormat2)
        Me.GroupBox7.Location = New System.Drawing.Point(432, 53)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(188, 94)
        Me.GroupBox7.TabIndex = 20
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Printing Format"
        '
        'optPrintFormat1
        '
        Me.optPrintFormat1.AutoSize = True
        Me.optPrintFormat1.Checked = True
        Me.optPrintFormat1.Location = New System.Drawing.Point(18, 26)
        Me.optPrintFormat1.Name = "optPrintFormat1"
        Me.optPrintFormat1.Size = New System.Drawing.Size(117, 30)
        Me.optPrintFormat1.TabIndex = 7
        Me.optPrintFormat1.TabStop = True
        Me.optPrintFormat1.Text = "Each Student on a " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Separate Page"
        Me.optPrintFormat1.UseVisualStyleBackColor = True
        '
        'optPrintFormat2
        '
        Me.optPrintFormat2.AutoSize = True
        Me.optPrintFormat2.Location = New System.Drawing.Point(18, 62)
        Me.optPrintFormat2.Name = "optPrintFormat2"
        Me.optPrintFormat2.Size = New System.Drawing.Size(120, 17)
        Me.optPrintFormat2.TabIndex = 9
        Me.optPrintFormat2.Text = "One Continuous List"
        Me.optPrintFormat2.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.optInclude6)
        Me.GroupBox6.Controls.Add(Me.optInclude5)
        Me.GroupBox6.Controls.Add(Me.optInclude3)
        Me.GroupBox6.Controls.Add(Me.optInclude4)
        Me.GroupBox6.Controls.Add(Me.optInclude1)
        Me.GroupBox6.Controls.Add(Me.optInclude2)
        Me.GroupBox6.Location = New System.Drawing.Point(25, 53)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(188, 262)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Include in the List"
        '
        'optInclude6
        '
        Me.optInclude6.AutoSize = True
        Me.optInclude6.Location = New System.Drawing.Point(18, 213)
        Me.optInclude6.Name = "optInclude6"
        Me.optInclude6.Size = New System.Drawing.Size(144, 43)
        Me.optInclude6.TabIndex = 13
        Me.optInclude6.Text = "Single Text Export of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All Students and their " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "achievements - V" & _
            "ersion 2"
        Me.optInclude6.UseVisualStyleBackColor = True
        '
        'optInclude5
        '
        Me.optInclude5.AutoSize = True
        Me.optInclude5.Location = New System.Drawing.Point(18, 164)
        Me.optInclude5.Name = "optInclude5"
        Me.optInclude5.Size = New System.Drawing.Size(144, 43)
        Me.optInclude5.TabIndex = 12
        Me.optInclude5.Text = "Single Text Export of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All Students and their " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "achievements - V" & _
            "ersion 1"
        Me.optInclude5.UseVisualStyleBackColor = True
        '
        'optInclude3
        '
        Me.optInclude3.AutoSize = True
        Me.optInclude3.Location = New System.Drawing.Point(18, 79)
        Me.optInclude3.Name = "optInclude3"
        Me.optInclude3.Size = New System.Drawing.Size(125, 30)
        Me.optInclude3.TabIndex = 10
        Me.optInclude3.Text = "Include Courses and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Achievements"
        Me.optInclude3.UseVisualStyleBackColor = True
        '
        'optInclude4
        '
        Me.optInclude4.AutoSize = True
        Me.optInclude4.Location = New System.Drawing.Point(18, 115)
        Me.optInclude4.Name = "optInclude4"
        Me.optInclude4.Size = New System.Drawing.Size(144, 43)
        Me.optInclude4.TabIndex = 11
        Me.optInclude4.Text = "Individual Text Exports of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Achievements for Each" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Student"
        Me.optInclude4.UseVisualStyleBackColor = True
        '
        'optInclude1
        '
        Me.optInclude1.AutoSize = True
        Me.optInclude1.Checked = True
        Me.optInclude1.Location = New System.Drawing.Point(18, 33)
        Me.optInclude1.Name = "optInclude1"
        Me.optInclude1.Size = New System.Drawing.Size(133, 17)
        Me.optInclude1.TabIndex = 7
        Me.optInclude1.TabStop = True
        Me.optInclude1.Text = "Names and Years Only"
        Me.optInclude1.UseVisualStyleBackColor = True
        '
        'optInclude2
        '
        Me.optInclude2.AutoSize = True
        Me.optInclude2.Location = New System.Drawing.Point(18, 56)
        Me.optInclude2.Name = "optInclude2"
        Me.optInclude2.Size = New System.Drawing.Size(131, 17)
        Me.optInclude2.TabIndex = 9
        Me.optInclude2.Text = "Include Course Details"
        Me.optInclude2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Lists of Students"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(906, 603)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "FRF"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel5.Controls.Add(Me.grpFaults2)
        Me.Panel5.Controls.Add(Me.lstMissingoutcomes)
        Me.Panel5.Controls.Add(Me.lstMissingunits)
        Me.Panel5.Controls.Add(Me.Label15)
        Me.Panel5.Controls.Add(Me.lstFaults)
        Me.Panel5.Controls.Add(Me.grpProgress)
        Me.Panel5.Controls.Add(Me.grdHold2)
        Me.Panel5.Controls.Add(Me.Picture1)
        Me.Panel5.Controls.Add(Me.TextBox4)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.TextBox3)
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Controls.Add(Me.TextBox2)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.TextBox1)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.cmdGenerateFRF)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(906, 603)
        Me.Panel5.TabIndex = 1
        '
        'grpFaults2
        '
        Me.grpFaults2.Controls.Add(Me.Button8)
        Me.grpFaults2.Controls.Add(Me.Button7)
        Me.grpFaults2.Controls.Add(Me.Button6)
        Me.grpFaults2.Controls.Add(Me.Label27)
        Me.grpFaults2.Controls.Add(Me.Button5)
        Me.grpFaults2.Controls.Add(Me.Button4)
        Me.grpFaults2.Controls.Add(Me.Button3)
        Me.grpFaults2.Controls.Add(Me.Label28)
        Me.grpFaults2.Controls.Add(Me.Label26)
        Me.grpFaults2.Controls.Add(Me.Button2)
        Me.grpFaults2.Controls.Add(Me.Label25)
        Me.grpFaults2.Location = New System.Drawing.Point(43, 314)
        Me.grpFaults2.Name = "grpFaults2"
        Me.grpFaults2.Size = New System.Drawing.Size(365, 229)
        Me.grpFaults2.TabIndex = 42
        Me.grpFaults2.TabStop = False
        Me.grpFaults2.Text = " Faults found duing report generation "
        Me.grpFaults2.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(206, 111)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(68, 28)
        Me.Button8.TabIndex = 11
        Me.Button8.Text = "View list"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(206, 71)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(68, 28)
        Me.Button7.TabIndex = 10
        Me.Button7.Text = "View list"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(206, 28)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(68, 28)
        Me.Button6.TabIndex = 9
        Me.Button6.Text = "View list"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(15, 151)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(259, 13)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "* Missing results will be assumed to be 'Not Achieved."
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.GreenYellow
        Me.Button5.Location = New System.Drawing.Point(18, 183)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(330, 28)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Proceed to preview the report regardless of any faults"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(280, 111)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(68, 28)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Print list"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(280, 71)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(68, 28)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Print list"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(15, 111)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(151, 26)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "There were xxx results of other" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "outcomes missing *"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(15, 73)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(147, 26)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "There were xxx results of unit " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "standards missing *"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(280, 28)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 28)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Print list"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(15, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(168, 39)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "The list on the right displays any" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "faults found during the generation " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of the " & _
            "report."
        '
        'lstMissingoutcomes
        '
        Me.lstMissingoutcomes.FormattingEnabled = True
        Me.lstMissingoutcomes.Location = New System.Drawing.Point(384, 92)
        Me.lstMissingoutcomes.Name = "lstMissingoutcomes"
        Me.lstMissingoutcomes.Size = New System.Drawing.Size(346, 43)
        Me.lstMissingoutcomes.TabIndex = 44
        Me.lstMissingoutcomes.Visible = False
        '
        'lstMissingunits
        '
        Me.lstMissingunits.FormattingEnabled = True
        Me.lstMissingunits.Location = New System.Drawing.Point(384, 37)
        Me.lstMissingunits.Name = "lstMissingunits"
        Me.lstMissingunits.Size = New System.Drawing.Size(346, 43)
        Me.lstMissingunits.TabIndex = 43
        Me.lstMissingunits.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(37, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(322, 52)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'lstFaults
        '
        Me.lstFaults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstFaults.FormattingEnabled = True
        Me.lstFaults.Location = New System.Drawing.Point(450, 35)
        Me.lstFaults.Name = "lstFaults"
        Me.lstFaults.Size = New System.Drawing.Size(439, 537)
        Me.lstFaults.TabIndex = 40
        Me.lstFaults.Visible = False
        '
        'grpProgress
        '
        Me.grpProgress.Controls.Add(Me.Label29)
        Me.grpProgress.Controls.Add(Me.picDot)
        Me.grpProgress.Controls.Add(Me.Label16)
        Me.grpProgress.Controls.Add(Me.Label24)
        Me.grpProgress.Controls.Add(Me.Label17)
        Me.grpProgress.Controls.Add(Me.Label23)
        Me.grpProgress.Controls.Add(Me.Label18)
        Me.grpProgress.Controls.Add(Me.Label22)
        Me.grpProgress.Controls.Add(Me.Label19)
        Me.grpProgress.Controls.Add(Me.Label21)
        Me.grpProgress.Controls.Add(Me.Label20)
        Me.grpProgress.Location = New System.Drawing.Point(25, 314)
        Me.grpProgress.Name = "grpProgress"
        Me.grpProgress.Size = New System.Drawing.Size(404, 157)
        Me.grpProgress.TabIndex = 39
        Me.grpProgress.TabStop = False
        Me.grpProgress.Text = " Progress Report "
        Me.grpProgress.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(235, 124)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(137, 13)
        Me.Label29.TabIndex = 40
        Me.Label29.Text = "Checking for missing results"
        '
        'picDot
        '
        Me.picDot.Image = CType(resources.GetObject("picDot.Image"), System.Drawing.Image)
        Me.picDot.Location = New System.Drawing.Point(10, 28)
        Me.picDot.Margin = New System.Windows.Forms.Padding(0)
        Me.picDot.Name = "picDot"
        Me.picDot.Size = New System.Drawing.Size(20, 21)
        Me.picDot.TabIndex = 39
        Me.picDot.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(33, 126)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Generating Table 3"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(235, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 13)
        Me.Label24.TabIndex = 38
        Me.Label24.Text = "Generating Table 4"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(33, 102)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Generating Table 2"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(235, 55)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(98, 13)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "Generating Table 5"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(33, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(98, 13)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Generating Table 1"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(235, 79)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 13)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Generating Table 6"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(33, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(168, 13)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Analysing Course Other Outcomes"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(235, 103)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(148, 13)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Generating Financial summary"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(33, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(161, 13)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "Analysing Course Unit Standards"
        '
        'grdHold2
        '
        Me.grdHold2.CheckedImage = CType(resources.GetObject("grdHold2.CheckedImage"), System.Drawing.Bitmap)
        Me.grdHold2.Cols = 19
        Me.grdHold2.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdHold2.Location = New System.Drawing.Point(629, 359)
        Me.grdHold2.Name = "grdHold2"
        Me.grdHold2.Rows = 20
        Me.grdHold2.Size = New System.Drawing.Size(151, 120)
        Me.grdHold2.TabIndex = 28
        Me.grdHold2.UncheckedImage = CType(resources.GetObject("grdHold2.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdHold2.Visible = False
        '
        'Picture1
        '
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(648, 359)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(2163, 230)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture1.TabIndex = 26
        Me.Picture1.TabStop = False
        Me.Picture1.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(194, 219)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(231, 20)
        Me.TextBox4.TabIndex = 25
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(37, 222)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Coordinator's Contact Email"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(194, 193)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(231, 20)
        Me.TextBox3.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(37, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(142, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Coordinator's Contact Phone"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(194, 167)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(231, 20)
        Me.TextBox2.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(37, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Coordinator's Name"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(194, 141)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(231, 20)
        Me.TextBox1.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(37, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Principal's Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(37, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(152, 14)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Front Page Information"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(22, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(141, 16)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Funding Report Form"
        '
        'cmdGenerateFRF
        '
        Me.cmdGenerateFRF.Location = New System.Drawing.Point(194, 262)
        Me.cmdGenerateFRF.Name = "cmdGenerateFRF"
        Me.cmdGenerateFRF.Size = New System.Drawing.Size(231, 32)
        Me.cmdGenerateFRF.TabIndex = 18
        Me.cmdGenerateFRF.Text = "Generate the Funding Report Form"
        Me.cmdGenerateFRF.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(906, 603)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Costs"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel6.Controls.Add(Me.Label59)
        Me.Panel6.Controls.Add(Me.lstCategories)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(906, 603)
        Me.Panel6.TabIndex = 1
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(22, 92)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(184, 13)
        Me.Label59.TabIndex = 19
        Me.Label59.Text = "Select the category to be summarised"
        '
        'lstCategories
        '
        Me.lstCategories.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCategories.FormattingEnabled = True
        Me.lstCategories.ItemHeight = 16
        Me.lstCategories.Location = New System.Drawing.Point(25, 115)
        Me.lstCategories.Name = "lstCategories"
        Me.lstCategories.Size = New System.Drawing.Size(134, 164)
        Me.lstCategories.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(505, 14)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "This table provides a summary of the budgetted Income and Actual Costs for each co" & _
            "urse."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(22, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 16)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Financial Summary"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(25, 308)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(177, 32)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Generate the Summary"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage7.Controls.Add(Me.pb1)
        Me.TabPage7.Controls.Add(Me.GroupBox9)
        Me.TabPage7.Controls.Add(Me.Label9)
        Me.TabPage7.Controls.Add(Me.cmdAnalysis)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(906, 603)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Gen Eth"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'pb1
        '
        Me.pb1.ForeColor = System.Drawing.Color.Green
        Me.pb1.Location = New System.Drawing.Point(25, 241)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(298, 26)
        Me.pb1.Step = 1
        Me.pb1.TabIndex = 22
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkAnal)
        Me.GroupBox9.Controls.Add(Me.optAnal3)
        Me.GroupBox9.Controls.Add(Me.optAnal1)
        Me.GroupBox9.Controls.Add(Me.optAnal2)
        Me.GroupBox9.Location = New System.Drawing.Point(25, 64)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(298, 171)
        Me.GroupBox9.TabIndex = 21
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Analysis Options"
        '
        'chkAnal
        '
        Me.chkAnal.AutoSize = True
        Me.chkAnal.Location = New System.Drawing.Point(18, 127)
        Me.chkAnal.Name = "chkAnal"
        Me.chkAnal.Size = New System.Drawing.Size(241, 17)
        Me.chkAnal.TabIndex = 12
        Me.chkAnal.Text = "Include each assessment's 'Passed' numbers."
        Me.chkAnal.UseVisualStyleBackColor = True
        '
        'optAnal3
        '
        Me.optAnal3.AutoSize = True
        Me.optAnal3.Location = New System.Drawing.Point(18, 79)
        Me.optAnal3.Name = "optAnal3"
        Me.optAnal3.Size = New System.Drawing.Size(160, 17)
        Me.optAnal3.TabIndex = 10
        Me.optAnal3.Text = "Course Totals Only Summary"
        Me.optAnal3.UseVisualStyleBackColor = True
        '
        'optAnal1
        '
        Me.optAnal1.AutoSize = True
        Me.optAnal1.Checked = True
        Me.optAnal1.Location = New System.Drawing.Point(18, 33)
        Me.optAnal1.Name = "optAnal1"
        Me.optAnal1.Size = New System.Drawing.Size(246, 17)
        Me.optAnal1.TabIndex = 7
        Me.optAnal1.TabStop = True
        Me.optAnal1.Text = "Course by Course Analysis - on separate pages"
        Me.optAnal1.UseVisualStyleBackColor = True
        '
        'optAnal2
        '
        Me.optAnal2.AutoSize = True
        Me.optAnal2.Location = New System.Drawing.Point(18, 56)
        Me.optAnal2.Name = "optAnal2"
        Me.optAnal2.Size = New System.Drawing.Size(215, 17)
        Me.optAnal2.TabIndex = 9
        Me.optAnal2.Text = "Course by Course Analysis - all in one list"
        Me.optAnal2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(22, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 16)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Gender by Ethnicity Analysis"
        '
        'cmdAnalysis
        '
        Me.cmdAnalysis.Location = New System.Drawing.Point(25, 273)
        Me.cmdAnalysis.Name = "cmdAnalysis"
        Me.cmdAnalysis.Size = New System.Drawing.Size(298, 32)
        Me.cmdAnalysis.TabIndex = 18
        Me.cmdAnalysis.Text = "Generate the Summary"
        Me.cmdAnalysis.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Panel7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(906, 603)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "UD Lists"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.Controls.Add(Me.Label47)
        Me.Panel7.Controls.Add(Me.grdCourses)
        Me.Panel7.Controls.Add(Me.Button10)
        Me.Panel7.Controls.Add(Me.grpCourses)
        Me.Panel7.Controls.Add(Me.GroupBox12)
        Me.Panel7.Controls.Add(Me.grpKids)
        Me.Panel7.Controls.Add(Me.GroupBox10)
        Me.Panel7.Controls.Add(Me.grdUDLists)
        Me.Panel7.Controls.Add(Me.GroupBox11)
        Me.Panel7.Controls.Add(Me.Label44)
        Me.Panel7.Controls.Add(Me.grdFields)
        Me.Panel7.Controls.Add(Me.cmd2csv)
        Me.Panel7.Controls.Add(Me.cmdGenerate)
        Me.Panel7.Controls.Add(Me.Label45)
        Me.Panel7.Controls.Add(Me.Label46)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(906, 603)
        Me.Panel7.TabIndex = 0
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(651, 52)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(129, 13)
        Me.Label47.TabIndex = 26
        Me.Label47.Text = "Select courses for printing"
        Me.Label47.Visible = False
        '
        'grdCourses
        '
        Me.grdCourses.CheckedImage = CType(resources.GetObject("grdCourses.CheckedImage"), System.Drawing.Bitmap)
        Me.grdCourses.ExtendLastCol = True
        Me.grdCourses.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdCourses.Location = New System.Drawing.Point(654, 76)
        Me.grdCourses.Name = "grdCourses"
        Me.grdCourses.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdCourses.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdCourses.Size = New System.Drawing.Size(164, 322)
        Me.grdCourses.TabIndex = 25
        Me.grdCourses.UncheckedImage = CType(resources.GetObject("grdCourses.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdCourses.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(247, 44)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(53, 20)
        Me.Button10.TabIndex = 24
        Me.Button10.Text = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'grpCourses
        '
        Me.grpCourses.Controls.Add(Me.Label49)
        Me.grpCourses.Controls.Add(Me.txtStart)
        Me.grpCourses.Controls.Add(Me.Label41)
        Me.grpCourses.Controls.Add(Me.txtEnd)
        Me.grpCourses.Controls.Add(Me.optCurrent)
        Me.grpCourses.Controls.Add(Me.optAll)
        Me.grpCourses.Controls.Add(Me.Label48)
        Me.grpCourses.Location = New System.Drawing.Point(192, 160)
        Me.grpCourses.Name = "grpCourses"
        Me.grpCourses.Size = New System.Drawing.Size(117, 215)
        Me.grpCourses.TabIndex = 23
        Me.grpCourses.TabStop = False
        Me.grpCourses.Text = "Course selection "
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(11, 149)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(25, 13)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "and"
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(13, 120)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(95, 20)
        Me.txtStart.TabIndex = 5
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(5, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(82, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Include courses"
        '
        'txtEnd
        '
        Me.txtEnd.Location = New System.Drawing.Point(14, 170)
        Me.txtEnd.Name = "txtEnd"
        Me.txtEnd.Size = New System.Drawing.Size(95, 20)
        Me.txtEnd.TabIndex = 6
        '
        'optCurrent
        '
        Me.optCurrent.AutoSize = True
        Me.optCurrent.Location = New System.Drawing.Point(11, 40)
        Me.optCurrent.Name = "optCurrent"
        Me.optCurrent.Size = New System.Drawing.Size(99, 17)
        Me.optCurrent.TabIndex = 2
        Me.optCurrent.Text = "Current courses"
        Me.optCurrent.UseVisualStyleBackColor = True
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Location = New System.Drawing.Point(11, 63)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(76, 17)
        Me.optAll.TabIndex = 3
        Me.optAll.TabStop = True
        Me.optAll.Text = "All courses"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(8, 95)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(102, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "which start between"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.optStudents)
        Me.GroupBox12.Controls.Add(Me.optCourses)
        Me.GroupBox12.Location = New System.Drawing.Point(323, 78)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(124, 76)
        Me.GroupBox12.TabIndex = 22
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "List based on "
        '
        'optStudents
        '
        Me.optStudents.AutoSize = True
        Me.optStudents.Location = New System.Drawing.Point(14, 46)
        Me.optStudents.Name = "optStudents"
        Me.optStudents.Size = New System.Drawing.Size(67, 17)
        Me.optStudents.TabIndex = 1
        Me.optStudents.TabStop = True
        Me.optStudents.Text = "Students"
        Me.optStudents.UseVisualStyleBackColor = True
        '
        'optCourses
        '
        Me.optCourses.AutoSize = True
        Me.optCourses.Location = New System.Drawing.Point(14, 23)
        Me.optCourses.Name = "optCourses"
        Me.optCourses.Size = New System.Drawing.Size(63, 17)
        Me.optCourses.TabIndex = 0
        Me.optCourses.Text = "Courses"
        Me.optCourses.UseVisualStyleBackColor = True
        '
        'grpKids
        '
        Me.grpKids.Controls.Add(Me.RadioButton1)
        Me.grpKids.Controls.Add(Me.optByyear)
        Me.grpKids.Controls.Add(Me.chkSeparate)
        Me.grpKids.Controls.Add(Me.chk14)
        Me.grpKids.Controls.Add(Me.chk13)
        Me.grpKids.Controls.Add(Me.chk11)
        Me.grpKids.Controls.Add(Me.chk12)
        Me.grpKids.Location = New System.Drawing.Point(323, 160)
        Me.grpKids.Name = "grpKids"
        Me.grpKids.Size = New System.Drawing.Size(124, 215)
        Me.grpKids.TabIndex = 21
        Me.grpKids.TabStop = False
        Me.grpKids.Text = " Student selection "
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(14, 180)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(96, 17)
        Me.RadioButton1.TabIndex = 10
        Me.RadioButton1.Text = "Print by Course"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'optByyear
        '
        Me.optByyear.AutoSize = True
        Me.optByyear.Checked = True
        Me.optByyear.Location = New System.Drawing.Point(14, 18)
        Me.optByyear.Name = "optByyear"
        Me.optByyear.Size = New System.Drawing.Size(85, 17)
        Me.optByyear.TabIndex = 9
        Me.optByyear.TabStop = True
        Me.optByyear.Text = "Print by Year"
        Me.optByyear.UseVisualStyleBackColor = True
        '
        'chkSeparate
        '
        Me.chkSeparate.AutoSize = True
        Me.chkSeparate.Location = New System.Drawing.Point(14, 141)
        Me.chkSeparate.Name = "chkSeparate"
        Me.chkSeparate.Size = New System.Drawing.Size(100, 30)
        Me.chkSeparate.TabIndex = 8
        Me.chkSeparate.Text = "Print each year " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "level separately"
        Me.chkSeparate.UseVisualStyleBackColor = True
        '
        'chk14
        '
        Me.chk14.AutoSize = True
        Me.chk14.Checked = True
        Me.chk14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk14.Location = New System.Drawing.Point(35, 114)
        Me.chk14.Name = "chk14"
        Me.chk14.Size = New System.Drawing.Size(51, 17)
        Me.chk14.TabIndex = 2
        Me.chk14.Text = "Yr 14"
        Me.chk14.UseVisualStyleBackColor = True
        '
        'chk13
        '
        Me.chk13.AutoSize = True
        Me.chk13.Checked = True
        Me.chk13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk13.Location = New System.Drawing.Point(35, 91)
        Me.chk13.Name = "chk13"
        Me.chk13.Size = New System.Drawing.Size(51, 17)
        Me.chk13.TabIndex = 7
        Me.chk13.Text = "Yr 13"
        Me.chk13.UseVisualStyleBackColor = True
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.Checked = True
        Me.chk11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk11.Location = New System.Drawing.Point(35, 45)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(51, 17)
        Me.chk11.TabIndex = 5
        Me.chk11.Text = "Yr 11"
        Me.chk11.UseVisualStyleBackColor = True
        '
        'chk12
        '
        Me.chk12.AutoSize = True
        Me.chk12.Checked = True
        Me.chk12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk12.Location = New System.Drawing.Point(35, 68)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(51, 17)
        Me.chk12.TabIndex = 6
        Me.chk12.Text = "Yr 12"
        Me.chk12.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.optLandscape)
        Me.GroupBox10.Controls.Add(Me.optPortrait)
        Me.GroupBox10.Location = New System.Drawing.Point(192, 78)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(117, 76)
        Me.GroupBox10.TabIndex = 20
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Page Orientation "
        '
        'optLandscape
        '
        Me.optLandscape.AutoSize = True
        Me.optLandscape.Location = New System.Drawing.Point(14, 46)
        Me.optLandscape.Name = "optLandscape"
        Me.optLandscape.Size = New System.Drawing.Size(78, 17)
        Me.optLandscape.TabIndex = 1
        Me.optLandscape.TabStop = True
        Me.optLandscape.Text = "Landscape"
        Me.optLandscape.UseVisualStyleBackColor = True
        '
        'optPortrait
        '
        Me.optPortrait.AutoSize = True
        Me.optPortrait.Location = New System.Drawing.Point(14, 23)
        Me.optPortrait.Name = "optPortrait"
        Me.optPortrait.Size = New System.Drawing.Size(58, 17)
        Me.optPortrait.TabIndex = 0
        Me.optPortrait.Text = "Portrait"
        Me.optPortrait.UseVisualStyleBackColor = True
        '
        'grdUDLists
        '
        Me.grdUDLists.CheckedImage = CType(resources.GetObject("grdUDLists.CheckedImage"), System.Drawing.Bitmap)
        Me.grdUDLists.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdUDLists.Location = New System.Drawing.Point(28, 76)
        Me.grdUDLists.Name = "grdUDLists"
        Me.grdUDLists.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdUDLists.Size = New System.Drawing.Size(153, 252)
        Me.grdUDLists.TabIndex = 19
        Me.grdUDLists.UncheckedImage = CType(resources.GetObject("grdUDLists.UncheckedImage"), System.Drawing.Bitmap)
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.Label42)
        Me.GroupBox11.Controls.Add(Me.txtListtitle)
        Me.GroupBox11.Controls.Add(Me.Label43)
        Me.GroupBox11.Controls.Add(Me.cmdDeletelist)
        Me.GroupBox11.Controls.Add(Me.cmdNewlist)
        Me.GroupBox11.Controls.Add(Me.grdList)
        Me.GroupBox11.Location = New System.Drawing.Point(28, 423)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(814, 168)
        Me.GroupBox11.TabIndex = 18
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = " List design"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(422, 26)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(232, 13)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "Select columns for your list from the table above"
        '
        'txtListtitle
        '
        Me.txtListtitle.Location = New System.Drawing.Point(159, 21)
        Me.txtListtitle.Name = "txtListtitle"
        Me.txtListtitle.Size = New System.Drawing.Size(120, 20)
        Me.txtListtitle.TabIndex = 5
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(126, 24)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(27, 13)
        Me.Label43.TabIndex = 4
        Me.Label43.Text = "Title"
        '
        'cmdDeletelist
        '
        Me.cmdDeletelist.Location = New System.Drawing.Point(295, 21)
        Me.cmdDeletelist.Name = "cmdDeletelist"
        Me.cmdDeletelist.Size = New System.Drawing.Size(112, 23)
        Me.cmdDeletelist.TabIndex = 3
        Me.cmdDeletelist.Text = "Delete this list"
        Me.cmdDeletelist.UseVisualStyleBackColor = True
        '
        'cmdNewlist
        '
        Me.cmdNewlist.Location = New System.Drawing.Point(8, 21)
        Me.cmdNewlist.Name = "cmdNewlist"
        Me.cmdNewlist.Size = New System.Drawing.Size(112, 23)
        Me.cmdNewlist.TabIndex = 1
        Me.cmdNewlist.Text = "Create a new list"
        Me.cmdNewlist.UseVisualStyleBackColor = True
        '
        'grdList
        '
        Me.grdList.CheckedImage = CType(resources.GetObject("grdList.CheckedImage"), System.Drawing.Bitmap)
        Me.grdList.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdList.Location = New System.Drawing.Point(6, 49)
        Me.grdList.Name = "grdList"
        Me.grdList.Size = New System.Drawing.Size(726, 84)
        Me.grdList.TabIndex = 0
        Me.grdList.UncheckedImage = CType(resources.GetObject("grdList.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(467, 52)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(94, 13)
        Me.Label44.TabIndex = 17
        Me.Label44.Text = "Select list columns"
        '
        'grdFields
        '
        Me.grdFields.CheckedImage = CType(resources.GetObject("grdFields.CheckedImage"), System.Drawing.Bitmap)
        Me.grdFields.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdFields.Location = New System.Drawing.Point(470, 76)
        Me.grdFields.Name = "grdFields"
        Me.grdFields.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdFields.Size = New System.Drawing.Size(164, 322)
        Me.grdFields.TabIndex = 16
        Me.grdFields.UncheckedImage = CType(resources.GetObject("grdFields.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmd2csv
        '
        Me.cmd2csv.Location = New System.Drawing.Point(28, 369)
        Me.cmd2csv.Name = "cmd2csv"
        Me.cmd2csv.Size = New System.Drawing.Size(153, 29)
        Me.cmd2csv.TabIndex = 15
        Me.cmd2csv.Text = "Export to CSV file"
        Me.cmd2csv.UseVisualStyleBackColor = True
        '
        'cmdGenerate
        '
        Me.cmdGenerate.Location = New System.Drawing.Point(28, 334)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(153, 29)
        Me.cmdGenerate.TabIndex = 14
        Me.cmdGenerate.Text = "Generate List"
        Me.cmdGenerate.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(25, 52)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(121, 13)
        Me.Label45.TabIndex = 13
        Me.Label45.Text = "Previously designed lists"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(25, 21)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(131, 15)
        Me.Label46.TabIndex = 12
        Me.Label46.Text = "User-designed lists"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.SplitContainer2)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(906, 603)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Doc Design"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel8)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel9)
        Me.SplitContainer2.Size = New System.Drawing.Size(906, 603)
        Me.SplitContainer2.SplitterDistance = 156
        Me.SplitContainer2.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label58)
        Me.Panel8.Controls.Add(Me.GroupBox13)
        Me.Panel8.Controls.Add(Me.rtb2)
        Me.Panel8.Controls.Add(Me.TabControl3)
        Me.Panel8.Controls.Add(Me.Button11)
        Me.Panel8.Controls.Add(Me.cmdPreview)
        Me.Panel8.Controls.Add(Me.grdDocs)
        Me.Panel8.Controls.Add(Me.cmdNone)
        Me.Panel8.Controls.Add(Me.txtLogo)
        Me.Panel8.Controls.Add(Me.Label50)
        Me.Panel8.Controls.Add(Me.cmdDeldoc)
        Me.Panel8.Controls.Add(Me.cmdNewdoc)
        Me.Panel8.Controls.Add(Me.txtTitle)
        Me.Panel8.Controls.Add(Me.Label51)
        Me.Panel8.Controls.Add(Me.GroupBox14)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(906, 156)
        Me.Panel8.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(19, 25)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(84, 13)
        Me.Label58.TabIndex = 20
        Me.Label58.Text = "Your documents"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.optDocLandscape)
        Me.GroupBox13.Controls.Add(Me.optDocPortrait)
        Me.GroupBox13.Location = New System.Drawing.Point(482, 117)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(168, 29)
        Me.GroupBox13.TabIndex = 19
        Me.GroupBox13.TabStop = False
        '
        'optDocLandscape
        '
        Me.optDocLandscape.AutoSize = True
        Me.optDocLandscape.Location = New System.Drawing.Point(72, 8)
        Me.optDocLandscape.Name = "optDocLandscape"
        Me.optDocLandscape.Size = New System.Drawing.Size(78, 17)
        Me.optDocLandscape.TabIndex = 1
        Me.optDocLandscape.TabStop = True
        Me.optDocLandscape.Text = "Landscape"
        Me.optDocLandscape.UseVisualStyleBackColor = True
        '
        'optDocPortrait
        '
        Me.optDocPortrait.AutoSize = True
        Me.optDocPortrait.Location = New System.Drawing.Point(8, 8)
        Me.optDocPortrait.Name = "optDocPortrait"
        Me.optDocPortrait.Size = New System.Drawing.Size(58, 17)
        Me.optDocPortrait.TabIndex = 0
        Me.optDocPortrait.TabStop = True
        Me.optDocPortrait.Text = "Portrait"
        Me.optDocPortrait.UseVisualStyleBackColor = True
        '
        'rtb2
        '
        Me.rtb2.Location = New System.Drawing.Point(629, 80)
        Me.rtb2.Name = "rtb2"
        Me.rtb2.Size = New System.Drawing.Size(24, 20)
        Me.rtb2.TabIndex = 18
        Me.rtb2.Text = ""
        Me.rtb2.Visible = False
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage12)
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Location = New System.Drawing.Point(283, 31)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(190, 122)
        Me.TabControl3.TabIndex = 17
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.grdData)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(182, 96)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Text = "Select data"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'grdData
        '
        Me.grdData.CheckedImage = CType(resources.GetObject("grdData.CheckedImage"), System.Drawing.Bitmap)
        Me.grdData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdData.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdData.Location = New System.Drawing.Point(3, 3)
        Me.grdData.Name = "grdData"
        Me.grdData.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdData.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdData.Size = New System.Drawing.Size(176, 90)
        Me.grdData.TabIndex = 0
        Me.grdData.UncheckedImage = CType(resources.GetObject("grdData.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.grdTables)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(182, 96)
        Me.TabPage13.TabIndex = 1
        Me.TabPage13.Text = "Select tables"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'grdTables
        '
        Me.grdTables.CheckedImage = CType(resources.GetObject("grdTables.CheckedImage"), System.Drawing.Bitmap)
        Me.grdTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTables.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdTables.Location = New System.Drawing.Point(3, 3)
        Me.grdTables.Name = "grdTables"
        Me.grdTables.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdTables.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdTables.Size = New System.Drawing.Size(176, 90)
        Me.grdTables.TabIndex = 0
        Me.grdTables.UncheckedImage = CType(resources.GetObject("grdTables.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(663, 96)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(131, 23)
        Me.Button11.TabIndex = 16
        Me.Button11.Text = "Preview logo"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'cmdPreview
        '
        Me.cmdPreview.Location = New System.Drawing.Point(663, 122)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(131, 23)
        Me.cmdPreview.TabIndex = 15
        Me.cmdPreview.Text = "Preview Document"
        Me.cmdPreview.UseVisualStyleBackColor = True
        '
        'grdDocs
        '
        Me.grdDocs.CheckedImage = CType(resources.GetObject("grdDocs.CheckedImage"), System.Drawing.Bitmap)
        Me.grdDocs.Cols = 9
        Me.grdDocs.ExtendLastCol = True
        Me.grdDocs.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdDocs.Location = New System.Drawing.Point(15, 46)
        Me.grdDocs.Name = "grdDocs"
        Me.grdDocs.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdDocs.Size = New System.Drawing.Size(156, 102)
        Me.grdDocs.TabIndex = 14
        Me.grdDocs.UncheckedImage = CType(resources.GetObject("grdDocs.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmdNone
        '
        Me.cmdNone.Location = New System.Drawing.Point(663, 71)
        Me.cmdNone.Name = "cmdNone"
        Me.cmdNone.Size = New System.Drawing.Size(131, 23)
        Me.cmdNone.TabIndex = 6
        Me.cmdNone.Text = "Remove Logo"
        Me.cmdNone.UseVisualStyleBackColor = True
        '
        'txtLogo
        '
        Me.txtLogo.Location = New System.Drawing.Point(663, 45)
        Me.txtLogo.MaxLength = 60
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(131, 20)
        Me.txtLogo.TabIndex = 9
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(626, 48)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(31, 13)
        Me.Label50.TabIndex = 8
        Me.Label50.Text = "Logo"
        '
        'cmdDeldoc
        '
        Me.cmdDeldoc.Location = New System.Drawing.Point(482, 95)
        Me.cmdDeldoc.Name = "cmdDeldoc"
        Me.cmdDeldoc.Size = New System.Drawing.Size(138, 23)
        Me.cmdDeldoc.TabIndex = 7
        Me.cmdDeldoc.Text = "Delete this document"
        Me.cmdDeldoc.UseVisualStyleBackColor = True
        '
        'cmdNewdoc
        '
        Me.cmdNewdoc.Location = New System.Drawing.Point(482, 71)
        Me.cmdNewdoc.Name = "cmdNewdoc"
        Me.cmdNewdoc.Size = New System.Drawing.Size(138, 23)
        Me.cmdNewdoc.TabIndex = 5
        Me.cmdNewdoc.Text = "Start a new document"
        Me.cmdNewdoc.UseVisualStyleBackColor = True
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(512, 45)
        Me.txtTitle.MaxLength = 50
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(108, 20)
        Me.txtTitle.TabIndex = 4
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(479, 48)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(27, 13)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "Title"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.optStudent)
        Me.GroupBox14.Controls.Add(Me.optCourse)
        Me.GroupBox14.Location = New System.Drawing.Point(177, 39)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(97, 80)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = " Doc Type "
        '
        'optStudent
        '
        Me.optStudent.AutoSize = True
        Me.optStudent.Location = New System.Drawing.Point(19, 48)
        Me.optStudent.Name = "optStudent"
        Me.optStudent.Size = New System.Drawing.Size(62, 17)
        Me.optStudent.TabIndex = 2
        Me.optStudent.Text = "Student"
        Me.optStudent.UseVisualStyleBackColor = True
        '
        'optCourse
        '
        Me.optCourse.AutoSize = True
        Me.optCourse.Location = New System.Drawing.Point(19, 25)
        Me.optCourse.Name = "optCourse"
        Me.optCourse.Size = New System.Drawing.Size(58, 17)
        Me.optCourse.TabIndex = 0
        Me.optCourse.Text = "Course"
        Me.optCourse.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.TabControl2)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(906, 443)
        Me.Panel9.TabIndex = 0
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage17)
        Me.TabControl2.Controls.Add(Me.TabPage18)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(906, 443)
        Me.TabControl2.TabIndex = 2
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.TabControl5)
        Me.TabPage17.Controls.Add(Me.rtbDoc)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(12)
        Me.TabPage17.Size = New System.Drawing.Size(898, 417)
        Me.TabPage17.TabIndex = 0
        Me.TabPage17.Text = "TabPage17"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage14)
        Me.TabControl5.Controls.Add(Me.TabPage15)
        Me.TabControl5.Controls.Add(Me.TabPage16)
        Me.TabControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl5.Location = New System.Drawing.Point(12, 12)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(874, 123)
        Me.TabControl5.TabIndex = 3
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.Panel10)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(866, 97)
        Me.TabPage14.TabIndex = 0
        Me.TabPage14.Text = "TabPage14"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel10.Controls.Add(Me.Button12)
        Me.Panel10.Controls.Add(Me.Panel12)
        Me.Panel10.Controls.Add(Me.cmbFontsize)
        Me.Panel10.Controls.Add(Me.Label52)
        Me.Panel10.Controls.Add(Me.cmbFontName)
        Me.Panel10.Controls.Add(Me.Button13)
        Me.Panel10.Controls.Add(Me.Button14)
        Me.Panel10.Controls.Add(Me.Button15)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(3, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(860, 91)
        Me.Panel10.TabIndex = 4
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(305, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(23, 21)
        Me.Button12.TabIndex = 7
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(199, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(20, 21)
        Me.Panel12.TabIndex = 6
        '
        'cmbFontsize
        '
        Me.cmbFontsize.FormattingEnabled = True
        Me.cmbFontsize.Location = New System.Drawing.Point(147, 3)
        Me.cmbFontsize.Name = "cmbFontsize"
        Me.cmbFontsize.Size = New System.Drawing.Size(46, 21)
        Me.cmbFontsize.TabIndex = 5
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label52.Location = New System.Drawing.Point(12, 7)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(28, 13)
        Me.Label52.TabIndex = 4
        Me.Label52.Text = "Font"
        '
        'cmbFontName
        '
        Me.cmbFontName.FormattingEnabled = True
        Me.cmbFontName.Location = New System.Drawing.Point(46, 3)
        Me.cmbFontName.Name = "cmbFontName"
        Me.cmbFontName.Size = New System.Drawing.Size(95, 21)
        Me.cmbFontName.TabIndex = 3
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(251, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(23, 21)
        Me.Button13.TabIndex = 2
        Me.Button13.Text = "I"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(278, 3)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(23, 21)
        Me.Button14.TabIndex = 1
        Me.Button14.Text = "U"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(224, 3)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(23, 21)
        Me.Button15.TabIndex = 0
        Me.Button15.Text = "B"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Panel13)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(866, 97)
        Me.TabPage15.TabIndex = 1
        Me.TabPage15.Text = "TabPage15"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel13.Controls.Add(Me.optLogoright)
        Me.Panel13.Controls.Add(Me.optLogocentre)
        Me.Panel13.Controls.Add(Me.optLogoleft)
        Me.Panel13.Controls.Add(Me.Label53)
        Me.Panel13.Controls.Add(Me.Button16)
        Me.Panel13.Controls.Add(Me.Label54)
        Me.Panel13.Controls.Add(Me.Label55)
        Me.Panel13.Controls.Add(Me.Button17)
        Me.Panel13.Controls.Add(Me.Button18)
        Me.Panel13.Controls.Add(Me.Label56)
        Me.Panel13.Controls.Add(Me.Button19)
        Me.Panel13.Controls.Add(Me.Button20)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(3, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(860, 91)
        Me.Panel13.TabIndex = 0
        '
        'optLogoright
        '
        Me.optLogoright.AutoSize = True
        Me.optLogoright.Location = New System.Drawing.Point(486, 7)
        Me.optLogoright.Name = "optLogoright"
        Me.optLogoright.Size = New System.Drawing.Size(50, 17)
        Me.optLogoright.TabIndex = 13
        Me.optLogoright.TabStop = True
        Me.optLogoright.Text = "Right"
        Me.optLogoright.UseVisualStyleBackColor = True
        '
        'optLogocentre
        '
        Me.optLogocentre.AutoSize = True
        Me.optLogocentre.Location = New System.Drawing.Point(424, 7)
        Me.optLogocentre.Name = "optLogocentre"
        Me.optLogocentre.Size = New System.Drawing.Size(56, 17)
        Me.optLogocentre.TabIndex = 12
        Me.optLogocentre.TabStop = True
        Me.optLogocentre.Text = "Centre"
        Me.optLogocentre.UseVisualStyleBackColor = True
        '
        'optLogoleft
        '
        Me.optLogoleft.AutoSize = True
        Me.optLogoleft.Location = New System.Drawing.Point(352, 6)
        Me.optLogoleft.Name = "optLogoleft"
        Me.optLogoleft.Size = New System.Drawing.Size(66, 17)
        Me.optLogoleft.TabIndex = 11
        Me.optLogoleft.TabStop = True
        Me.optLogoleft.Text = "Logo left"
        Me.optLogoleft.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(13, 6)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(93, 15)
        Me.Label53.TabIndex = 10
        Me.Label53.Text = "Logo Preview"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(150, 3)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(162, 23)
        Me.Button16.TabIndex = 9
        Me.Button16.Text = "Return to document design"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(318, 24)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(25, 13)
        Me.Label54.TabIndex = 3
        Me.Label54.Text = "aaa"
        Me.Label54.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(318, 7)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(25, 13)
        Me.Label55.TabIndex = 3
        Me.Label55.Text = "aaa"
        Me.Label55.Visible = False
        '
        'Button17
        '
        Me.Button17.Image = CType(resources.GetObject("Button17.Image"), System.Drawing.Image)
        Me.Button17.Location = New System.Drawing.Point(756, 3)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(37, 22)
        Me.Button17.TabIndex = 1
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(713, 3)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(37, 22)
        Me.Button18.TabIndex = 2
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(559, 9)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(54, 13)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "Logo Size"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(670, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(37, 22)
        Me.Button19.TabIndex = 2
        Me.Button19.Text = ">"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(627, 3)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(37, 22)
        Me.Button20.TabIndex = 1
        Me.Button20.Text = "<"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.Panel14)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(866, 97)
        Me.TabPage16.TabIndex = 2
        Me.TabPage16.Text = "TabPage16"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel14.Controls.Add(Me.Button21)
        Me.Panel14.Controls.Add(Me.Label57)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(866, 97)
        Me.Panel14.TabIndex = 0
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(155, 3)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(162, 23)
        Me.Button21.TabIndex = 9
        Me.Button21.Text = "Return to document design"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(9, 6)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(126, 15)
        Me.Label57.TabIndex = 5
        Me.Label57.Text = "Document Preview"
        '
        'rtbDoc
        '
        Me.rtbDoc.AcceptsTab = True
        Me.rtbDoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rtbDoc.Location = New System.Drawing.Point(3, 9)
        Me.rtbDoc.Name = "rtbDoc"
        Me.rtbDoc.Size = New System.Drawing.Size(784, 352)
        Me.rtbDoc.TabIndex = 1
        Me.rtbDoc.Text = ""
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.C1PrintPreview1)
        Me.TabPage18.Controls.Add(Me.picLogo)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(898, 417)
        Me.TabPage18.TabIndex = 1
        Me.TabPage18.Text = "TabPage18"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'C1PrintPreview1
        '
        Me.C1PrintPreview1.C1DPageSettings = "color:True;landscape:False;margins:100,100,100,100;papersize:827,1169,QQA0ACAAMgAxADA" & _
            "AIAB4ACAAMgA5ADcAIABtAG0A"
        Me.C1PrintPreview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreview1.Document = Me.cpd1
        Me.C1PrintPreview1.Location = New System.Drawing.Point(3, 3)
        Me.C1PrintPreview1.Name = "C1PrintPreview1"
        '
        '
        '
        Me.C1PrintPreview1.NavigationBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1PrintPreview1.NavigationBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1PrintPreview1.NavigationBar.OutlineView.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1PrintPreview1.NavigationBar.OutlineView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1PrintPreview1.NavigationBar.OutlineView.Indent = 19
        Me.C1PrintPreview1.NavigationBar.OutlineView.ItemHeight = 16
        Me.C1PrintPreview1.NavigationBar.OutlineView.TabIndex = 0
        Me.C1PrintPreview1.NavigationBar.OutlineView.Visible = False
        Me.C1PrintPreview1.NavigationBar.Padding = New System.Drawing.Point(6, 3)
        Me.C1PrintPreview1.NavigationBar.TabIndex = 2
        Me.C1PrintPreview1.NavigationBar.ThumbnailsView.AutoArrange = True
        Me.C1PrintPreview1.NavigationBar.ThumbnailsView.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1PrintPreview1.NavigationBar.ThumbnailsView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1PrintPreview1.NavigationBar.ThumbnailsView.TabIndex = 0
        Me.C1PrintPreview1.NavigationBar.ThumbnailsView.Visible = False
        Me.C1PrintPreview1.NavigationBar.Visible = False
        Me.C1PrintPreview1.NavigationBar.Width = 160
        Me.C1PrintPreview1.Size = New System.Drawing.Size(892, 411)
        '
        '
        '
        Me.C1PrintPreview1.Splitter.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.C1PrintPreview1.Splitter.Visible = False
        Me.C1PrintPreview1.Splitter.Width = 3
        '
        '
        '
        Me.C1PrintPreview1.StatusBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1PrintPreview1.StatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1PrintPreview1.StatusBar.TabIndex = 4
        Me.C1PrintPreview1.StatusBar.Visible = False
        Me.C1PrintPreview1.TabIndex = 1
        Me.C1PrintPreview1.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.c1pBtnFilePrint1, Me.c1pBtnPageSetup1, Me.c1pBtnMouseZoom1, Me.c1pBtnMouseZoomOut1, Me.c1pBtnMouseSelect1, Me.c1pBtnGoFirst1, Me.c1pBtnGoPrev1, Me.c1pBtnGoNext1, Me.c1pBtnGoLast1, Me.c1pBtnSeparator4})
        Me.C1PrintPreview1.ToolBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1PrintPreview1.ToolBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'cpd1
        '
        Me.cpd1.C1DPageSettings = "color:True;landscape:False;margins:100,100,100,100;papersize:827,1169,QQA0ACAAMgAxADA" & _
            "AIAB4ACAAMgA5ADcAIABtAG0A"
        Me.cpd1.ColumnSpacingStr = "0.5in"
        Me.cpd1.ColumnSpacingUnit.DefaultType = True
        Me.cpd1.ColumnSpacingUnit.UnitValue = "0.5in"
        Me.cpd1.DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Twips
        Me.cpd1.DocumentName = ""
        '
        'c1pBtnFilePrint1
        '
        Me.c1pBtnFilePrint1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.FilePrint
        Me.c1pBtnFilePrint1.ImageIndex = 2
        Me.c1pBtnFilePrint1.Name = "c1pBtnFilePrint1"
        Me.c1pBtnFilePrint1.ToolTipText = "Print"
        '
        'c1pBtnPageSetup1
        '
        Me.c1pBtnPageSetup1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.PageSetup
        Me.c1pBtnPageSetup1.ImageIndex = 3
        Me.c1pBtnPageSetup1.Name = "c1pBtnPageSetup1"
        Me.c1pBtnPageSetup1.ToolTipText = "Page Setup"
        '
        'c1pBtnMouseZoom1
        '
        Me.c1pBtnMouseZoom1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.MouseZoom
        Me.c1pBtnMouseZoom1.ImageIndex = 8
        Me.c1pBtnMouseZoom1.Name = "c1pBtnMouseZoom1"
        Me.c1pBtnMouseZoom1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.c1pBtnMouseZoom1.ToolTipText = "Zoom In Tool"
        '
        'c1pBtnMouseZoomOut1
        '
        Me.c1pBtnMouseZoomOut1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.MouseZoomOut
        Me.c1pBtnMouseZoomOut1.ImageIndex = 25
        Me.c1pBtnMouseZoomOut1.Name = "c1pBtnMouseZoomOut1"
        Me.c1pBtnMouseZoomOut1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.c1pBtnMouseZoomOut1.ToolTipText = "Zoom Out Tool"
        Me.c1pBtnMouseZoomOut1.Visible = False
        '
        'c1pBtnMouseSelect1
        '
        Me.c1pBtnMouseSelect1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.MouseSelect
        Me.c1pBtnMouseSelect1.ImageIndex = 9
        Me.c1pBtnMouseSelect1.Name = "c1pBtnMouseSelect1"
        Me.c1pBtnMouseSelect1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.c1pBtnMouseSelect1.ToolTipText = "Select Text"
        '
        'c1pBtnGoFirst1
        '
        Me.c1pBtnGoFirst1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.GoFirst
        Me.c1pBtnGoFirst1.Enabled = False
        Me.c1pBtnGoFirst1.ImageIndex = 11
        Me.c1pBtnGoFirst1.Name = "c1pBtnGoFirst1"
        Me.c1pBtnGoFirst1.ToolTipText = "First Page"
        '
        'c1pBtnGoPrev1
        '
        Me.c1pBtnGoPrev1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.GoPrevious
        Me.c1pBtnGoPrev1.Enabled = False
        Me.c1pBtnGoPrev1.ImageIndex = 12
        Me.c1pBtnGoPrev1.Name = "c1pBtnGoPrev1"
        Me.c1pBtnGoPrev1.ToolTipText = "Previous Page"
        '
        'c1pBtnGoNext1
        '
        Me.c1pBtnGoNext1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.GoNext
        Me.c1pBtnGoNext1.ImageIndex = 13
        Me.c1pBtnGoNext1.Name = "c1pBtnGoNext1"
        Me.c1pBtnGoNext1.ToolTipText = "Next Page"
        '
        'c1pBtnGoLast1
        '
        Me.c1pBtnGoLast1.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.GoLast
        Me.c1pBtnGoLast1.ImageIndex = 14
        Me.c1pBtnGoLast1.Name = "c1pBtnGoLast1"
        Me.c1pBtnGoLast1.ToolTipText = "Last Page"
        '
        'c1pBtnSeparator4
        '
        Me.c1pBtnSeparator4.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.None
        Me.c1pBtnSeparator4.Name = "c1pBtnSeparator4"
        Me.c1pBtnSeparator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(304, 87)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(129, 100)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 2
        Me.picLogo.TabStop = False
        Me.picLogo.Visible = False
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.cmdEmails)
        Me.TabPage10.Controls.Add(Me.cmdPDF)
        Me.TabPage10.Controls.Add(Me.grdHold)
        Me.TabPage10.Controls.Add(Me.cpp1)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(906, 603)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Preview"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'cmdEmails
        '
        Me.cmdEmails.Location = New System.Drawing.Point(803, 3)
        Me.cmdEmails.Name = "cmdEmails"
        Me.cmdEmails.Size = New System.Drawing.Size(95, 22)
        Me.cmdEmails.TabIndex = 3
        Me.cmdEmails.Text = "Email all as PDF"
        Me.cmdEmails.UseVisualStyleBackColor = True
        '
        'cmdPDF
        '
        Me.cmdPDF.Location = New System.Drawing.Point(700, 3)
        Me.cmdPDF.Name = "cmdPDF"
        Me.cmdPDF.Size = New System.Drawing.Size(97, 22)
        Me.cmdPDF.TabIndex = 1
        Me.cmdPDF.Text = "Save all as PDF"
        Me.cmdPDF.UseVisualStyleBackColor = True
        '
        'grdHold
        '
        Me.grdHold.CheckedImage = CType(resources.GetObject("grdHold.CheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdHold.Location = New System.Drawing.Point(46, 64)
        Me.grdHold.Name = "grdHold"
        Me.grdHold.Size = New System.Drawing.Size(598, 407)
        Me.grdHold.TabIndex = 0
        Me.grdHold.UncheckedImage = CType(resources.GetObject("grdHold.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.Visible = False
        '
        'cpp1
        '
        Me.cpp1.C1DPageSettings = "color:True;landscape:False;margins:100,100,100,100;papersize:827,1169,QQA0ACAAMgAxADA" & _
            "AIAB4ACAAMgA5ADcAIABtAG0A"
        Me.cpp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cpp1.Document = Me.cpd1
        Me.cpp1.Location = New System.Drawing.Point(0, 0)
        Me.cpp1.Name = "cpp1"
        '
        '
        '
        Me.cpp1.NavigationBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.NavigationBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpp1.NavigationBar.OutlineView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.NavigationBar.OutlineView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpp1.NavigationBar.OutlineView.Indent = 19
        Me.cpp1.NavigationBar.OutlineView.ItemHeight = 16
        Me.cpp1.NavigationBar.OutlineView.TabIndex = 0
        Me.cpp1.NavigationBar.OutlineView.Visible = False
        Me.cpp1.NavigationBar.Padding = New System.Drawing.Point(6, 3)
        Me.cpp1.NavigationBar.TabIndex = 2
        Me.cpp1.NavigationBar.ThumbnailsView.AutoArrange = True
        Me.cpp1.NavigationBar.ThumbnailsView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.NavigationBar.ThumbnailsView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpp1.NavigationBar.ThumbnailsView.TabIndex = 0
        Me.cpp1.NavigationBar.ThumbnailsView.Visible = False
        Me.cpp1.NavigationBar.Visible = False
        Me.cpp1.NavigationBar.Width = 160
        Me.cpp1.Size = New System.Drawing.Size(906, 603)
        '
        '
        '
        Me.cpp1.Splitter.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.cpp1.Splitter.Visible = False
        Me.cpp1.Splitter.Width = 3
        '
        '
        '
        Me.cpp1.StatusBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.StatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpp1.StatusBar.TabIndex = 4
        Me.cpp1.TabIndex = 0
        Me.cpp1.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.c1pBtnFilePrint1, Me.c1pBtnPageSetup1, Me.c1pBtnMouseZoom1, Me.c1pBtnMouseZoomOut1, Me.c1pBtnMouseSelect1, Me.c1pBtnGoFirst1, Me.c1pBtnGoPrev1, Me.c1pBtnGoNext1, Me.c1pBtnGoLast1, Me.c1pBtnSeparator4})
        Me.cpp1.ToolBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.ToolBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.panelEmails)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(906, 603)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Emails"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'panelEmails
        '
        Me.panelEmails.BackColor = System.Drawing.Color.Gainsboro
        Me.panelEmails.Controls.Add(Me.Button9)
        Me.panelEmails.Controls.Add(Me.txtProvider)
        Me.panelEmails.Controls.Add(Me.Label40)
        Me.panelEmails.Controls.Add(Me.txtSchoolemail)
        Me.panelEmails.Controls.Add(Me.Label39)
        Me.panelEmails.Controls.Add(Me.txtSubject)
        Me.panelEmails.Controls.Add(Me.Label33)
        Me.panelEmails.Controls.Add(Me.Label38)
        Me.panelEmails.Controls.Add(Me.txtEmailMessage)
        Me.panelEmails.Controls.Add(Me.Label37)
        Me.panelEmails.Controls.Add(Me.Label36)
        Me.panelEmails.Controls.Add(Me.TextBox5)
        Me.panelEmails.Controls.Add(Me.Label35)
        Me.panelEmails.Controls.Add(Me.Label34)
        Me.panelEmails.Controls.Add(Me.cmdSendEmail)
        Me.panelEmails.Controls.Add(Me.lblEmailDoc)
        Me.panelEmails.Controls.Add(Me.Label32)
        Me.panelEmails.Controls.Add(Me.lstEmails)
        Me.panelEmails.Controls.Add(Me.Label30)
        Me.panelEmails.Controls.Add(Me.Label31)
        Me.panelEmails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelEmails.Location = New System.Drawing.Point(0, 0)
        Me.panelEmails.Name = "panelEmails"
        Me.panelEmails.Size = New System.Drawing.Size(906, 603)
        Me.panelEmails.TabIndex = 0
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(422, 364)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(114, 21)
        Me.Button9.TabIndex = 61
        Me.Button9.Text = "What is this?"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtProvider
        '
        Me.txtProvider.Location = New System.Drawing.Point(290, 392)
        Me.txtProvider.Name = "txtProvider"
        Me.txtProvider.Size = New System.Drawing.Size(246, 20)
        Me.txtProvider.TabIndex = 60
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(287, 368)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(86, 13)
        Me.Label40.TabIndex = 59
        Me.Label40.Text = "Provider address"
        '
        'txtSchoolemail
        '
        Me.txtSchoolemail.Location = New System.Drawing.Point(290, 333)
        Me.txtSchoolemail.Name = "txtSchoolemail"
        Me.txtSchoolemail.Size = New System.Drawing.Size(246, 20)
        Me.txtSchoolemail.TabIndex = 58
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(287, 309)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(204, 13)
        Me.Label39.TabIndex = 57
        Me.Label39.Text = "Email address from which you are sending"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(290, 108)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(398, 20)
        Me.txtSubject.TabIndex = 56
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(287, 84)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 13)
        Me.Label33.TabIndex = 55
        Me.Label33.Text = "Email subject"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(22, 379)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(262, 13)
        Me.Label38.TabIndex = 54
        Me.Label38.Text = "To edit an existing email from the list double-click on it." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtEmailMessage
        '
        Me.txtEmailMessage.Location = New System.Drawing.Point(290, 171)
        Me.txtEmailMessage.Multiline = True
        Me.txtEmailMessage.Name = "txtEmailMessage"
        Me.txtEmailMessage.Size = New System.Drawing.Size(398, 123)
        Me.txtEmailMessage.TabIndex = 53
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(287, 143)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(199, 13)
        Me.Label37.TabIndex = 52
        Me.Label37.Text = "Message to accompany the emailed file :"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(22, 84)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(170, 13)
        Me.Label36.TabIndex = 51
        Me.Label36.Text = "Select an mail address from this list" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(25, 349)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(232, 20)
        Me.TextBox5.TabIndex = 50
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(26, 406)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(258, 26)
        Me.Label35.TabIndex = 49
        Me.Label35.Text = "To remove an existing email from the list, first select it " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "then right-click on it." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(22, 309)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(185, 26)
        Me.Label34.TabIndex = 48
        Me.Label34.Text = "To add a new email address to the list" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "type it in below and press " & _
            "<Enter>." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmdSendEmail
        '
        Me.cmdSendEmail.Location = New System.Drawing.Point(574, 333)
        Me.cmdSendEmail.Name = "cmdSendEmail"
        Me.cmdSendEmail.Size = New System.Drawing.Size(114, 79)
        Me.cmdSendEmail.TabIndex = 47
        Me.cmdSendEmail.Text = "Send email"
        Me.cmdSendEmail.UseVisualStyleBackColor = True
        '
        'lblEmailDoc
        '
        Me.lblEmailDoc.AutoSize = True
        Me.lblEmailDoc.BackColor = System.Drawing.Color.White
        Me.lblEmailDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEmailDoc.Location = New System.Drawing.Point(170, 55)
        Me.lblEmailDoc.Name = "lblEmailDoc"
        Me.lblEmailDoc.Size = New System.Drawing.Size(155, 15)
        Me.lblEmailDoc.TabIndex = 46
        Me.lblEmailDoc.Text = "Click here to select attachment"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(22, 55)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(128, 13)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "Document to be emailed :"
        '
        'lstEmails
        '
        Me.lstEmails.FormattingEnabled = True
        Me.lstEmails.Location = New System.Drawing.Point(25, 108)
        Me.lstEmails.Name = "lstEmails"
        Me.lstEmails.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstEmails.Size = New System.Drawing.Size(232, 186)
        Me.lstEmails.Sorted = True
        Me.lstEmails.TabIndex = 44
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(287, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(401, 13)
        Me.Label30.TabIndex = 43
        Me.Label30.Text = "This routine may be used to email the generated PDF (named below) to a recipients." & _
            ""
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(22, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(166, 16)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "Emailing a PDF document"
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.Panel11)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Size = New System.Drawing.Size(906, 603)
        Me.TabPage19.TabIndex = 11
        Me.TabPage19.Text = "Doc Printing"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label60)
        Me.Panel11.Controls.Add(Me.grdStudents)
        Me.Panel11.Controls.Add(Me.cmdProcPrint)
        Me.Panel11.Controls.Add(Me.cmdSelect)
        Me.Panel11.Controls.Add(Me.Label63)
        Me.Panel11.Controls.Add(Me.Label66)
        Me.Panel11.Controls.Add(Me.Label67)
        Me.Panel11.Controls.Add(Me.Label68)
        Me.Panel11.Controls.Add(Me.lstDocs)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(906, 603)
        Me.Panel11.TabIndex = 1
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(15, 13)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(44, 13)
        Me.Label60.TabIndex = 17
        Me.Label60.Text = "Step 1"
        '
        'grdStudents
        '
        Me.grdStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdStudents.BackColorSel = System.Drawing.Color.LightBlue
        Me.grdStudents.CheckedImage = CType(resources.GetObject("grdStudents.CheckedImage"), System.Drawing.Bitmap)
        Me.grdStudents.Cols = 2
        Me.grdStudents.ExtendLastCol = True
        Me.grdStudents.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdStudents.Location = New System.Drawing.Point(223, 39)
        Me.grdStudents.Name = "grdStudents"
        Me.grdStudents.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdStudents.Size = New System.Drawing.Size(184, 487)
        Me.grdStudents.TabIndex = 14
        Me.grdStudents.UncheckedImage = CType(resources.GetObject("grdStudents.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmdProcPrint
        '
        Me.cmdProcPrint.Location = New System.Drawing.Point(429, 39)
        Me.cmdProcPrint.Name = "cmdProcPrint"
        Me.cmdProcPrint.Size = New System.Drawing.Size(132, 28)
        Me.cmdProcPrint.TabIndex = 13
        Me.cmdProcPrint.Text = "Proceed to Print"
        Me.cmdProcPrint.UseVisualStyleBackColor = True
        '
        'cmdSelect
        '
        Me.cmdSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect.Location = New System.Drawing.Point(224, 532)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(183, 25)
        Me.cmdSelect.TabIndex = 11
        Me.cmdSelect.Text = "Select all"
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(270, 13)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(95, 13)
        Me.Label63.TabIndex = 8
        Me.Label63.Text = "Select the courses"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(417, 13)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(44, 13)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = "Step 3"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(65, 13)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(140, 13)
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "Select the document to print"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(220, 13)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(44, 13)
        Me.Label68.TabIndex = 1
        Me.Label68.Text = "Step 2"
        '
        'lstDocs
        '
        Me.lstDocs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstDocs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDocs.FormattingEnabled = True
        Me.lstDocs.ItemHeight = 14
        Me.lstDocs.Location = New System.Drawing.Point(18, 39)
        Me.lstDocs.Name = "lstDocs"
        Me.lstDocs.Size = New System.Drawing.Size(187, 480)
        Me.lstDocs.TabIndex = 0
        '
        'Grid1
        '
        Me.Grid1.AutoRedraw = False
        Me.Grid1.CheckedImage = CType(resources.GetObject("Grid1.CheckedImage"), System.Drawing.Bitmap)
        Me.Grid1.Cols = 19
        Me.Grid1.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid1.Location = New System.Drawing.Point(629, 359)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Rows = 20
        Me.Grid1.Size = New System.Drawing.Size(151, 120)
        Me.Grid1.TabIndex = 28
        Me.Grid1.UncheckedImage = CType(resources.GetObject("Grid1.UncheckedImage"), System.Drawing.Bitmap)
        Me.Grid1.Visible = False
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'frmStarPrints
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1054, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmStarPrints"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.picStars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.grpFaults2.ResumeLayout(False)
        Me.grpFaults2.PerformLayout()
        Me.grpProgress.ResumeLayout(False)
        Me.grpProgress.PerformLayout()
        CType(Me.picDot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.grpCourses.ResumeLayout(False)
        Me.grpCourses.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.grpKids.ResumeLayout(False)
        Me.grpKids.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage18.PerformLayout()
        CType(Me.C1PrintPreview1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        CType(Me.cpp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        Me.panelEmails.ResumeLayout(False)
        Me.panelEmails.PerformLayout()
        Me.TabPage19.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
