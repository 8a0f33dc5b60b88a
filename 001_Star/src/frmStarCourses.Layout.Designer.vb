<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStarCourses
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.grdCourses = New FlexCell.Grid
        Me.lblCancelled = New System.Windows.Forms.Label
        Me.cmdAddcourse = New System.Windows.Forms.Button
        Me.cmdDuplicate = New System.Windows.Forms.Button
        Me.cmdDelcourse = New System.Windows.Forms.Button
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.grdSelStandards = New FlexCell.Grid
        Me.pb2 = New System.Windows.Forms.ProgressBar
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmdAddStandards = New System.Windows.Forms.Button
        Me.cmdHide = New System.Windows.Forms.Button
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.grdProviders = New FlexCell.Grid
        Me.cmdAddProvider = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblStudents1 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.chk9 = New System.Windows.Forms.CheckBox
        Me.chk10 = New System.Windows.Forms.CheckBox
        Me.chk11 = New System.Windows.Forms.CheckBox
        Me.chk12 = New System.Windows.Forms.CheckBox
        Me.chk13 = New System.Windows.Forms.CheckBox
        Me.chk14 = New System.Windows.Forms.CheckBox
        Me.lblLoading = New System.Windows.Forms.Label
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.grdSelStudents = New FlexCell.Grid
        Me.lstSelStudents = New System.Windows.Forms.ListBox
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.cmdGoBack = New System.Windows.Forms.Button
        Me.cmdGoAway = New System.Windows.Forms.Button
        Me.lstHold = New System.Windows.Forms.ListBox
        Me.g = New FlexCell.Grid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEnd = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtHours = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtClasses = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.optCurrent = New System.Windows.Forms.RadioButton
        Me.optCancelled = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkBools0 = New System.Windows.Forms.CheckBox
        Me.chkBools1 = New System.Windows.Forms.CheckBox
        Me.chkBools2 = New System.Windows.Forms.CheckBox
        Me.chkBools3 = New System.Windows.Forms.CheckBox
        Me.chkBools4 = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.cmdViewstudents = New System.Windows.Forms.Button
        Me.cmdAttach0 = New System.Windows.Forms.Button
        Me.cmdFinancials = New System.Windows.Forms.Button
        Me.cmdStandards = New System.Windows.Forms.Button
        Me.lblKidcount = New System.Windows.Forms.Label
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.grdStandards = New FlexCell.Grid
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.grdOthers = New FlexCell.Grid
        Me.cmdAddOther = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblStudents0 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblStudents2 = New System.Windows.Forms.Label
        Me.grdStudents = New FlexCell.Grid
        Me.cmdAttach1 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.cmdHideDates = New System.Windows.Forms.Button
        Me.cmdHideDetails = New System.Windows.Forms.Button
        Me.cmdPrintGrid = New System.Windows.Forms.Button
        Me.cmdUpdateResults = New System.Windows.Forms.Button
        Me.cmdReturn = New System.Windows.Forms.Button
        Me.TabControl4 = New System.Windows.Forms.TabControl
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblBudbit0 = New System.Windows.Forms.Label
        Me.txtCosts0 = New System.Windows.Forms.TextBox
        Me.txtDetails0 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblBudbit1 = New System.Windows.Forms.Label
        Me.txtCosts1 = New System.Windows.Forms.TextBox
        Me.txtDetails1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblBudbit2 = New System.Windows.Forms.Label
        Me.txtCosts2 = New System.Windows.Forms.TextBox
        Me.txtDetails2 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblBudbit3 = New System.Windows.Forms.Label
        Me.txtCosts3 = New System.Windows.Forms.TextBox
        Me.txtDetails3 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblBudbit4 = New System.Windows.Forms.Label
        Me.txtCosts4 = New System.Windows.Forms.TextBox
        Me.txtDetails4 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblBudbit5 = New System.Windows.Forms.Label
        Me.txtCosts5 = New System.Windows.Forms.TextBox
        Me.txtDetails5 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblBudbit6 = New System.Windows.Forms.Label
        Me.txtCosts6 = New System.Windows.Forms.TextBox
        Me.txtDetails6 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblBudbit7 = New System.Windows.Forms.Label
        Me.txtCosts7 = New System.Windows.Forms.TextBox
        Me.txtDetails7 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtCosts8 = New System.Windows.Forms.TextBox
        Me.txtDetails8 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblBudget = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.lblTotalCosts = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblSurplus0 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lblSurplus1 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtStudentIncome = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblGross0 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblGross1 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cpd1 = New C1.C1PrintDocument.C1PrintDocument
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SplitContainer1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Courses"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Students"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TabControl4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Text = "Financials"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1092, 674)
        Me.SplitContainer1.SplitterDistance = 330
        Me.SplitContainer1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Courses"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel11)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Standards"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel12)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Providers"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel2)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "School students"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmdDelcourse)
        Me.Panel3.Controls.Add(Me.cmdDuplicate)
        Me.Panel3.Controls.Add(Me.cmdAddcourse)
        Me.Panel3.Controls.Add(Me.lblCancelled)
        Me.Panel3.Controls.Add(Me.grdCourses)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Click on a course to view it"
        '
        'grdCourses
        '
        Me.grdCourses.Location = New System.Drawing.Point(5, 28)
        Me.grdCourses.Name = "grdCourses"
        Me.grdCourses.Size = New System.Drawing.Size(300, 480)
        Me.grdCourses.TabIndex = 1
        '
        'lblCancelled
        '
        Me.lblCancelled.Location = New System.Drawing.Point(5, 515)
        Me.lblCancelled.Name = "lblCancelled"
        Me.lblCancelled.Size = New System.Drawing.Size(300, 18)
        Me.lblCancelled.TabIndex = 2
        Me.lblCancelled.Text = "Cancelled courses are shown in grey"
        '
        'cmdAddcourse
        '
        Me.cmdAddcourse.Location = New System.Drawing.Point(5, 540)
        Me.cmdAddcourse.Name = "cmdAddcourse"
        Me.cmdAddcourse.Size = New System.Drawing.Size(90, 28)
        Me.cmdAddcourse.TabIndex = 3
        Me.cmdAddcourse.Text = "Add course"
        Me.cmdAddcourse.UseVisualStyleBackColor = True
        '
        'cmdDuplicate
        '
        Me.cmdDuplicate.Location = New System.Drawing.Point(100, 540)
        Me.cmdDuplicate.Name = "cmdDuplicate"
        Me.cmdDuplicate.Size = New System.Drawing.Size(90, 28)
        Me.cmdDuplicate.TabIndex = 4
        Me.cmdDuplicate.Text = "Duplicate"
        Me.cmdDuplicate.UseVisualStyleBackColor = True
        '
        'cmdDelcourse
        '
        Me.cmdDelcourse.Location = New System.Drawing.Point(195, 540)
        Me.cmdDelcourse.Name = "cmdDelcourse"
        Me.cmdDelcourse.Size = New System.Drawing.Size(100, 28)
        Me.cmdDelcourse.TabIndex = 5
        Me.cmdDelcourse.Text = "Delete course"
        Me.cmdDelcourse.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.cmdHide)
        Me.Panel11.Controls.Add(Me.cmdAddStandards)
        Me.Panel11.Controls.Add(Me.Label16)
        Me.Panel11.Controls.Add(Me.pb2)
        Me.Panel11.Controls.Add(Me.grdSelStandards)
        Me.Panel11.Controls.Add(Me.Label14)
        Me.Panel11.Controls.Add(Me.txtFind)
        Me.Panel11.Controls.Add(Me.Label13)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Name = "Panel11"
        Me.Panel11.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(5, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 20)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Find code:"
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(80, 5)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(100, 20)
        Me.txtFind.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(5, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(300, 30)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Click the standards to attach, then Attach standards"
        '
        'grdSelStandards
        '
        Me.grdSelStandards.Location = New System.Drawing.Point(5, 62)
        Me.grdSelStandards.Name = "grdSelStandards"
        Me.grdSelStandards.Size = New System.Drawing.Size(300, 420)
        Me.grdSelStandards.TabIndex = 3
        '
        'pb2
        '
        Me.pb2.Location = New System.Drawing.Point(5, 486)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(300, 12)
        Me.pb2.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(5, 515)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(300, 18)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Standards already on the course are shown in green"
        '
        'cmdAddStandards
        '
        Me.cmdAddStandards.Location = New System.Drawing.Point(5, 540)
        Me.cmdAddStandards.Name = "cmdAddStandards"
        Me.cmdAddStandards.Size = New System.Drawing.Size(140, 28)
        Me.cmdAddStandards.TabIndex = 6
        Me.cmdAddStandards.Text = "Attach standards"
        Me.cmdAddStandards.UseVisualStyleBackColor = True
        '
        'cmdHide
        '
        Me.cmdHide.Location = New System.Drawing.Point(150, 540)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(95, 28)
        Me.cmdHide.TabIndex = 7
        Me.cmdHide.Text = "Hide"
        Me.cmdHide.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Button4)
        Me.Panel12.Controls.Add(Me.cmdAddProvider)
        Me.Panel12.Controls.Add(Me.grdProviders)
        Me.Panel12.Controls.Add(Me.Label18)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Name = "Panel12"
        Me.Panel12.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(5, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(300, 30)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Click a provider to set it for the chosen standard or assessment"
        '
        'grdProviders
        '
        Me.grdProviders.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdProviders.Location = New System.Drawing.Point(5, 38)
        Me.grdProviders.Name = "grdProviders"
        Me.grdProviders.Size = New System.Drawing.Size(300, 460)
        Me.grdProviders.TabIndex = 1
        '
        'cmdAddProvider
        '
        Me.cmdAddProvider.Location = New System.Drawing.Point(5, 540)
        Me.cmdAddProvider.Name = "cmdAddProvider"
        Me.cmdAddProvider.Size = New System.Drawing.Size(140, 28)
        Me.cmdAddProvider.TabIndex = 2
        Me.cmdAddProvider.Text = "Add/edit providers"
        Me.cmdAddProvider.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(150, 540)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 28)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Cancel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.g)
        Me.Panel2.Controls.Add(Me.lstHold)
        Me.Panel2.Controls.Add(Me.cmdGoAway)
        Me.Panel2.Controls.Add(Me.cmdGoBack)
        Me.Panel2.Controls.Add(Me.cmdSelect)
        Me.Panel2.Controls.Add(Me.lstSelStudents)
        Me.Panel2.Controls.Add(Me.grdSelStudents)
        Me.Panel2.Controls.Add(Me.pb1)
        Me.Panel2.Controls.Add(Me.lblLoading)
        Me.Panel2.Controls.Add(Me.chk14)
        Me.Panel2.Controls.Add(Me.chk13)
        Me.Panel2.Controls.Add(Me.chk12)
        Me.Panel2.Controls.Add(Me.chk11)
        Me.Panel2.Controls.Add(Me.chk10)
        Me.Panel2.Controls.Add(Me.chk9)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.lblStudents1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 0
        '
        'lblStudents1
        '
        Me.lblStudents1.Location = New System.Drawing.Point(5, 5)
        Me.lblStudents1.Name = "lblStudents1"
        Me.lblStudents1.Size = New System.Drawing.Size(300, 20)
        Me.lblStudents1.TabIndex = 0
        Me.lblStudents1.Text = "Students at the school"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(5, 30)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 20)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Years:"
        '
        'chk9
        '
        Me.chk9.Location = New System.Drawing.Point(48, 28)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(40, 22)
        Me.chk9.TabIndex = 2
        Me.chk9.Text = "9"
        '
        'chk10
        '
        Me.chk10.Location = New System.Drawing.Point(88, 28)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(40, 22)
        Me.chk10.TabIndex = 3
        Me.chk10.Text = "10"
        '
        'chk11
        '
        Me.chk11.Location = New System.Drawing.Point(128, 28)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(40, 22)
        Me.chk11.TabIndex = 4
        Me.chk11.Text = "11"
        '
        'chk12
        '
        Me.chk12.Location = New System.Drawing.Point(168, 28)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(40, 22)
        Me.chk12.TabIndex = 5
        Me.chk12.Text = "12"
        '
        'chk13
        '
        Me.chk13.Location = New System.Drawing.Point(208, 28)
        Me.chk13.Name = "chk13"
        Me.chk13.Size = New System.Drawing.Size(40, 22)
        Me.chk13.TabIndex = 6
        Me.chk13.Text = "13"
        '
        'chk14
        '
        Me.chk14.Location = New System.Drawing.Point(248, 28)
        Me.chk14.Name = "chk14"
        Me.chk14.Size = New System.Drawing.Size(40, 22)
        Me.chk14.TabIndex = 7
        Me.chk14.Text = "14"
        '
        'lblLoading
        '
        Me.lblLoading.Location = New System.Drawing.Point(5, 54)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(100, 18)
        Me.lblLoading.TabIndex = 8
        Me.lblLoading.Text = "Loading ..."
        Me.lblLoading.Visible = False
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(110, 56)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(195, 14)
        Me.pb1.TabIndex = 9
        '
        'grdSelStudents
        '
        Me.grdSelStudents.Location = New System.Drawing.Point(5, 75)
        Me.grdSelStudents.Name = "grdSelStudents"
        Me.grdSelStudents.Size = New System.Drawing.Size(300, 320)
        Me.grdSelStudents.TabIndex = 10
        '
        'lstSelStudents
        '
        Me.lstSelStudents.Location = New System.Drawing.Point(5, 400)
        Me.lstSelStudents.Name = "lstSelStudents"
        Me.lstSelStudents.Size = New System.Drawing.Size(300, 100)
        Me.lstSelStudents.TabIndex = 11
        '
        'cmdSelect
        '
        Me.cmdSelect.Location = New System.Drawing.Point(5, 540)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(130, 28)
        Me.cmdSelect.TabIndex = 12
        Me.cmdSelect.Text = "Attach to course"
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'cmdGoBack
        '
        Me.cmdGoBack.Location = New System.Drawing.Point(140, 540)
        Me.cmdGoBack.Name = "cmdGoBack"
        Me.cmdGoBack.Size = New System.Drawing.Size(75, 28)
        Me.cmdGoBack.TabIndex = 13
        Me.cmdGoBack.Text = "Back"
        Me.cmdGoBack.UseVisualStyleBackColor = True
        '
        'cmdGoAway
        '
        Me.cmdGoAway.Location = New System.Drawing.Point(220, 540)
        Me.cmdGoAway.Name = "cmdGoAway"
        Me.cmdGoAway.Size = New System.Drawing.Size(75, 28)
        Me.cmdGoAway.TabIndex = 14
        Me.cmdGoAway.Text = "Clear"
        Me.cmdGoAway.UseVisualStyleBackColor = True
        '
        'lstHold
        '
        Me.lstHold.Location = New System.Drawing.Point(5, 400)
        Me.lstHold.Name = "lstHold"
        Me.lstHold.Size = New System.Drawing.Size(100, 20)
        Me.lstHold.TabIndex = 15
        Me.lstHold.Visible = False
        '
        'g
        '
        Me.g.Location = New System.Drawing.Point(5, 400)
        Me.g.Name = "g"
        Me.g.Size = New System.Drawing.Size(100, 20)
        Me.g.TabIndex = 16
        Me.g.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl3)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblKidcount)
        Me.Panel5.Controls.Add(Me.cmdStandards)
        Me.Panel5.Controls.Add(Me.cmdFinancials)
        Me.Panel5.Controls.Add(Me.cmdAttach0)
        Me.Panel5.Controls.Add(Me.cmdViewstudents)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.chkBools4)
        Me.Panel5.Controls.Add(Me.chkBools3)
        Me.Panel5.Controls.Add(Me.chkBools2)
        Me.Panel5.Controls.Add(Me.chkBools1)
        Me.Panel5.Controls.Add(Me.chkBools0)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.txtClasses)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.txtComment)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.txtHours)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.txtEnd)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.txtStart)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.txtCode)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.txtTitle)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(760, 180)
        Me.Panel5.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 20)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Title"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(80, 8)
        Me.txtTitle.MaxLength = 50
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(260, 20)
        Me.txtTitle.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(350, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Code"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(390, 8)
        Me.txtCode.MaxLength = 9
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(70, 20)
        Me.txtCode.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Start"
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(80, 34)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(90, 20)
        Me.txtStart.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(180, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 20)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "End"
        '
        'txtEnd
        '
        Me.txtEnd.Location = New System.Drawing.Point(215, 34)
        Me.txtEnd.Name = "txtEnd"
        Me.txtEnd.Size = New System.Drawing.Size(90, 20)
        Me.txtEnd.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(315, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 20)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Hours"
        '
        'txtHours
        '
        Me.txtHours.Location = New System.Drawing.Point(360, 34)
        Me.txtHours.Name = "txtHours"
        Me.txtHours.Size = New System.Drawing.Size(60, 20)
        Me.txtHours.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 20)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(80, 60)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(380, 40)
        Me.txtComment.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 20)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Classes"
        '
        'txtClasses
        '
        Me.txtClasses.Location = New System.Drawing.Point(80, 106)
        Me.txtClasses.Name = "txtClasses"
        Me.txtClasses.Size = New System.Drawing.Size(380, 20)
        Me.txtClasses.TabIndex = 6
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.optCancelled)
        Me.Panel6.Controls.Add(Me.optCurrent)
        Me.Panel6.Location = New System.Drawing.Point(470, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(100, 50)
        Me.Panel6.TabIndex = 24
        '
        'optCurrent
        '
        Me.optCurrent.Checked = True
        Me.optCurrent.Location = New System.Drawing.Point(5, 3)
        Me.optCurrent.Name = "optCurrent"
        Me.optCurrent.Size = New System.Drawing.Size(100, 20)
        Me.optCurrent.TabIndex = 0
        Me.optCurrent.Text = "Current"
        '
        'optCancelled
        '
        Me.optCancelled.Location = New System.Drawing.Point(5, 25)
        Me.optCancelled.Name = "optCancelled"
        Me.optCancelled.Size = New System.Drawing.Size(100, 20)
        Me.optCancelled.TabIndex = 1
        Me.optCancelled.Text = "Cancelled"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(580, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 18)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Course progress:"
        '
        'chkBools0
        '
        Me.chkBools0.Location = New System.Drawing.Point(580, 24)
        Me.chkBools0.Name = "chkBools0"
        Me.chkBools0.Size = New System.Drawing.Size(140, 20)
        Me.chkBools0.TabIndex = 26
        Me.chkBools0.Text = "Results recorded"
        '
        'chkBools1
        '
        Me.chkBools1.Location = New System.Drawing.Point(580, 44)
        Me.chkBools1.Name = "chkBools1"
        Me.chkBools1.Size = New System.Drawing.Size(140, 20)
        Me.chkBools1.TabIndex = 27
        Me.chkBools1.Text = "Attendance record"
        '
        'chkBools2
        '
        Me.chkBools2.Location = New System.Drawing.Point(580, 64)
        Me.chkBools2.Name = "chkBools2"
        Me.chkBools2.Size = New System.Drawing.Size(140, 20)
        Me.chkBools2.TabIndex = 28
        Me.chkBools2.Text = "Certificates"
        '
        'chkBools3
        '
        Me.chkBools3.Location = New System.Drawing.Point(580, 84)
        Me.chkBools3.Name = "chkBools3"
        Me.chkBools3.Size = New System.Drawing.Size(140, 20)
        Me.chkBools3.TabIndex = 29
        Me.chkBools3.Text = "Results entered"
        '
        'chkBools4
        '
        Me.chkBools4.Location = New System.Drawing.Point(580, 104)
        Me.chkBools4.Name = "chkBools4"
        Me.chkBools4.Size = New System.Drawing.Size(140, 20)
        Me.chkBools4.TabIndex = 30
        Me.chkBools4.Text = "Invoiced"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 140)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 28)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "<"
        Me.ToolTip1.SetToolTip(Me.Button1, "Previous course")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(45, 140)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 28)
        Me.Button2.TabIndex = 32
        Me.Button2.Text = ">"
        Me.ToolTip1.SetToolTip(Me.Button2, "Next course")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmdViewstudents
        '
        Me.cmdViewstudents.Location = New System.Drawing.Point(85, 140)
        Me.cmdViewstudents.Name = "cmdViewstudents"
        Me.cmdViewstudents.Size = New System.Drawing.Size(100, 28)
        Me.cmdViewstudents.TabIndex = 33
        Me.cmdViewstudents.Text = "View students"
        Me.cmdViewstudents.UseVisualStyleBackColor = True
        '
        'cmdAttach0
        '
        Me.cmdAttach0.Location = New System.Drawing.Point(190, 140)
        Me.cmdAttach0.Name = "cmdAttach0"
        Me.cmdAttach0.Size = New System.Drawing.Size(100, 28)
        Me.cmdAttach0.TabIndex = 34
        Me.cmdAttach0.Text = "Add students"
        Me.cmdAttach0.UseVisualStyleBackColor = True
        '
        'cmdFinancials
        '
        Me.cmdFinancials.Location = New System.Drawing.Point(295, 140)
        Me.cmdFinancials.Name = "cmdFinancials"
        Me.cmdFinancials.Size = New System.Drawing.Size(90, 28)
        Me.cmdFinancials.TabIndex = 35
        Me.cmdFinancials.Text = "Financials"
        Me.cmdFinancials.UseVisualStyleBackColor = True
        '
        'cmdStandards
        '
        Me.cmdStandards.Location = New System.Drawing.Point(390, 140)
        Me.cmdStandards.Name = "cmdStandards"
        Me.cmdStandards.Size = New System.Drawing.Size(100, 28)
        Me.cmdStandards.TabIndex = 36
        Me.cmdStandards.Text = "Add standards"
        Me.cmdStandards.UseVisualStyleBackColor = True
        '
        'lblKidcount
        '
        Me.lblKidcount.Location = New System.Drawing.Point(580, 146)
        Me.lblKidcount.Name = "lblKidcount"
        Me.lblKidcount.Size = New System.Drawing.Size(110, 18)
        Me.lblKidcount.TabIndex = 37
        Me.lblKidcount.Text = "Students : "
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Location = New System.Drawing.Point(0, 180)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.Size = New System.Drawing.Size(760, 400)
        Me.TabControl3.TabIndex = 1
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Panel7)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Text = "Unit standards"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Panel8)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Text = "Other assessments"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.grdStandards)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Name = "Panel7"
        Me.Panel7.TabIndex = 0
        '
        'grdStandards
        '
        Me.grdStandards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdStandards.Name = "grdStandards"
        Me.grdStandards.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cmdAddOther)
        Me.Panel8.Controls.Add(Me.grdOthers)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Name = "Panel8"
        Me.Panel8.TabIndex = 0
        '
        'grdOthers
        '
        Me.grdOthers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdOthers.Name = "grdOthers"
        Me.grdOthers.TabIndex = 0
        '
        'cmdAddOther
        '
        Me.cmdAddOther.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdAddOther.Name = "cmdAddOther"
        Me.cmdAddOther.Size = New System.Drawing.Size(760, 28)
        Me.cmdAddOther.TabIndex = 1
        Me.cmdAddOther.Text = "Add an outcome to the list"
        Me.cmdAddOther.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.cmdReturn)
        Me.Panel4.Controls.Add(Me.cmdUpdateResults)
        Me.Panel4.Controls.Add(Me.cmdPrintGrid)
        Me.Panel4.Controls.Add(Me.cmdHideDetails)
        Me.Panel4.Controls.Add(Me.cmdHideDates)
        Me.Panel4.Controls.Add(Me.Button9)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Controls.Add(Me.cmdAttach1)
        Me.Panel4.Controls.Add(Me.grdStudents)
        Me.Panel4.Controls.Add(Me.lblStudents2)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.lblStudents0)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Name = "Panel4"
        Me.Panel4.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Students on the course:"
        '
        'lblStudents0
        '
        Me.lblStudents0.Location = New System.Drawing.Point(160, 8)
        Me.lblStudents0.Name = "lblStudents0"
        Me.lblStudents0.Size = New System.Drawing.Size(400, 20)
        Me.lblStudents0.TabIndex = 1
        Me.lblStudents0.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(500, 18)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Right-click a student's name to remove the student or edit the details"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(500, 18)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Right-click a result heading to fill its column"
        '
        'lblStudents2
        '
        Me.lblStudents2.Location = New System.Drawing.Point(520, 30)
        Me.lblStudents2.Name = "lblStudents2"
        Me.lblStudents2.Size = New System.Drawing.Size(400, 36)
        Me.lblStudents2.TabIndex = 4
        Me.lblStudents2.Text = "Results: A, N, M, X or Y; Y, N or X for other assessments"
        '
        'grdStudents
        '
        Me.grdStudents.Location = New System.Drawing.Point(10, 70)
        Me.grdStudents.Name = "grdStudents"
        Me.grdStudents.Size = New System.Drawing.Size(1060, 520)
        Me.grdStudents.TabIndex = 5
        '
        'cmdAttach1
        '
        Me.cmdAttach1.Location = New System.Drawing.Point(10, 600)
        Me.cmdAttach1.Name = "cmdAttach1"
        Me.cmdAttach1.Size = New System.Drawing.Size(110, 28)
        Me.cmdAttach1.TabIndex = 6
        Me.cmdAttach1.Text = "Add students"
        Me.cmdAttach1.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(125, 600)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(110, 28)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Hide results"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(240, 600)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(110, 28)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Show results"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'cmdHideDates
        '
        Me.cmdHideDates.Location = New System.Drawing.Point(355, 600)
        Me.cmdHideDates.Name = "cmdHideDates"
        Me.cmdHideDates.Size = New System.Drawing.Size(110, 28)
        Me.cmdHideDates.TabIndex = 9
        Me.cmdHideDates.Text = "Hide Dates"
        Me.cmdHideDates.UseVisualStyleBackColor = True
        '
        'cmdHideDetails
        '
        Me.cmdHideDetails.Location = New System.Drawing.Point(470, 600)
        Me.cmdHideDetails.Name = "cmdHideDetails"
        Me.cmdHideDetails.Size = New System.Drawing.Size(110, 28)
        Me.cmdHideDetails.TabIndex = 10
        Me.cmdHideDetails.Text = "Hide Details"
        Me.cmdHideDetails.UseVisualStyleBackColor = True
        '
        'cmdPrintGrid
        '
        Me.cmdPrintGrid.Location = New System.Drawing.Point(585, 600)
        Me.cmdPrintGrid.Name = "cmdPrintGrid"
        Me.cmdPrintGrid.Size = New System.Drawing.Size(110, 28)
        Me.cmdPrintGrid.TabIndex = 11
        Me.cmdPrintGrid.Text = "Print"
        Me.cmdPrintGrid.UseVisualStyleBackColor = True
        '
        'cmdUpdateResults
        '
        Me.cmdUpdateResults.Location = New System.Drawing.Point(700, 600)
        Me.cmdUpdateResults.Name = "cmdUpdateResults"
        Me.cmdUpdateResults.Size = New System.Drawing.Size(110, 28)
        Me.cmdUpdateResults.TabIndex = 12
        Me.cmdUpdateResults.Text = "Update results"
        Me.cmdUpdateResults.UseVisualStyleBackColor = True
        '
        'cmdReturn
        '
        Me.cmdReturn.Location = New System.Drawing.Point(815, 600)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(110, 28)
        Me.cmdReturn.TabIndex = 13
        Me.cmdReturn.Text = "Return"
        Me.cmdReturn.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage10)
        Me.TabControl4.Controls.Add(Me.TabPage11)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.TabIndex = 0
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Panel9)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Text = "Costs"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Panel10)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Text = "Summary"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Button3)
        Me.Panel9.Controls.Add(Me.Label33)
        Me.Panel9.Controls.Add(Me.Label32)
        Me.Panel9.Controls.Add(Me.txtDetails8)
        Me.Panel9.Controls.Add(Me.txtCosts8)
        Me.Panel9.Controls.Add(Me.Label27)
        Me.Panel9.Controls.Add(Me.txtDetails7)
        Me.Panel9.Controls.Add(Me.txtCosts7)
        Me.Panel9.Controls.Add(Me.lblBudbit7)
        Me.Panel9.Controls.Add(Me.Label26)
        Me.Panel9.Controls.Add(Me.txtDetails6)
        Me.Panel9.Controls.Add(Me.txtCosts6)
        Me.Panel9.Controls.Add(Me.lblBudbit6)
        Me.Panel9.Controls.Add(Me.Label25)
        Me.Panel9.Controls.Add(Me.txtDetails5)
        Me.Panel9.Controls.Add(Me.txtCosts5)
        Me.Panel9.Controls.Add(Me.lblBudbit5)
        Me.Panel9.Controls.Add(Me.Label24)
        Me.Panel9.Controls.Add(Me.txtDetails4)
        Me.Panel9.Controls.Add(Me.txtCosts4)
        Me.Panel9.Controls.Add(Me.lblBudbit4)
        Me.Panel9.Controls.Add(Me.Label23)
        Me.Panel9.Controls.Add(Me.txtDetails3)
        Me.Panel9.Controls.Add(Me.txtCosts3)
        Me.Panel9.Controls.Add(Me.lblBudbit3)
        Me.Panel9.Controls.Add(Me.Label22)
        Me.Panel9.Controls.Add(Me.txtDetails2)
        Me.Panel9.Controls.Add(Me.txtCosts2)
        Me.Panel9.Controls.Add(Me.lblBudbit2)
        Me.Panel9.Controls.Add(Me.Label21)
        Me.Panel9.Controls.Add(Me.txtDetails1)
        Me.Panel9.Controls.Add(Me.txtCosts1)
        Me.Panel9.Controls.Add(Me.lblBudbit1)
        Me.Panel9.Controls.Add(Me.Label20)
        Me.Panel9.Controls.Add(Me.txtDetails0)
        Me.Panel9.Controls.Add(Me.txtCosts0)
        Me.Panel9.Controls.Add(Me.lblBudbit0)
        Me.Panel9.Controls.Add(Me.Label19)
        Me.Panel9.Controls.Add(Me.Label31)
        Me.Panel9.Controls.Add(Me.Label30)
        Me.Panel9.Controls.Add(Me.Label29)
        Me.Panel9.Controls.Add(Me.Label28)
        Me.Panel9.Controls.Add(Me.Label39)
        Me.Panel9.AutoScroll = True
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Name = "Panel9"
        Me.Panel9.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(10, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(500, 20)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Costs of the course"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(10, 32)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(180, 20)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Cost centre"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(200, 32)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 20)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Budget"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(300, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(90, 20)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Costs"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(400, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(500, 20)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Details (click a box to enter its cost lines)"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(180, 20)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Administration"
        '
        'lblBudbit0
        '
        Me.lblBudbit0.Location = New System.Drawing.Point(200, 57)
        Me.lblBudbit0.Name = "lblBudbit0"
        Me.lblBudbit0.Size = New System.Drawing.Size(90, 20)
        Me.lblBudbit0.TabIndex = 6
        Me.lblBudbit0.Text = ""
        '
        'txtCosts0
        '
        Me.txtCosts0.Location = New System.Drawing.Point(300, 55)
        Me.txtCosts0.Name = "txtCosts0"
        Me.txtCosts0.ReadOnly = True
        Me.txtCosts0.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts0.TabIndex = 7
        '
        'txtDetails0
        '
        Me.txtDetails0.Location = New System.Drawing.Point(400, 55)
        Me.txtDetails0.Name = "txtDetails0"
        Me.txtDetails0.ReadOnly = True
        Me.txtDetails0.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails0.TabIndex = 8
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(10, 85)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(180, 20)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Staffing (school)"
        '
        'lblBudbit1
        '
        Me.lblBudbit1.Location = New System.Drawing.Point(200, 85)
        Me.lblBudbit1.Name = "lblBudbit1"
        Me.lblBudbit1.Size = New System.Drawing.Size(90, 20)
        Me.lblBudbit1.TabIndex = 10
        Me.lblBudbit1.Text = ""
        '
        'txtCosts1
        '
        Me.txtCosts1.Location = New System.Drawing.Point(300, 83)
        Me.txtCosts1.Name = "txtCosts1"
        Me.txtCosts1.ReadOnly = True
        Me.txtCosts1.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts1.TabIndex = 11
        '
        'txtDetails1
        '
        Me.txtDetails1.Location = New System.Drawing.Point(400, 83)
        Me.txtDetails1.Name = "txtDetails1"
        Me.txtDetails1.ReadOnly = True
        Me.txtDetails1.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails1.TabIndex = 12
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 113)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(180, 20)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Staffing (support)"
        '
        'lblBudbit2
        '
        Me.lblBudbit2.Location = New System.Drawing.Point(200, 113)
        Me.lblBudbit2.Name = "lblBudbit2"
        Me.lblBudbit2.Size = New System.Drawing.Size(90, 20)
        Me.lblBudbit2.TabIndex = 14
        Me.lblBudbit2.Text = ""
        '
        'txtCosts2
        '
        Me.txtCosts2.Location = New System.Drawing.Point(300, 111)
        Me.txtCosts2.Name = "txtCosts2"
        Me.txtCosts2.ReadOnly = True
        Me.txtCosts2.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts2.TabIndex = 15
        '
        'txtDetails2
        '
        Me.txtDetails2.Location = New System.Drawing.Point(400, 111)
        Me.txtDetails2.Name = "txtDetails2"
        Me.txtDetails2.ReadOnly = True
        Me.txtDetails2.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails2.TabIndex = 16
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(10, 141)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(180, 20)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "Course"
        '
        'lblBudbit3
        '
        Me.lblBudbit3.Location = New System.Drawing.Point(200, 141)
        Me.lblBudbit3.Name = "lblBudbit3"
        Me.lblBudbit3.Size = New System.Drawing.Size(90, 20)
        Me.lblBudbit3.TabIndex = 18
        Me.lblBudbit3.Text = ""
        '
        'txtCosts3
        '
        Me.txtCosts3.Location = New System.Drawing.Point(300, 139)
        Me.txtCosts3.Name = "txtCosts3"
        Me.txtCosts3.ReadOnly = True
        Me.txtCosts3.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts3.TabIndex = 19
        '
        'txtDetails3
        '
        Me.txtDetails3.Location = New System.Drawing.Point(400, 139)
        Me.txtDetails3.Name = "txtDetails3"
        Me.txtDetails3.ReadOnly = True
        Me.txtDetails3.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails3.TabIndex = 20
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10, 169)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(180, 20)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Materials"
        '
        'lblBudbit4
        '
        Me.lblBudbit4.Location = New System.Drawing.Point(200, 169)
        Me.lblBudbit4.Name = "lblBudbit4"
        Me.lblBudbit4.Size = New System.Drawing.Size(90, 20)
        Me.lblBudbit4.TabIndex = 22
        Me.lblBudbit4.Text = ""
        '
        'txtCosts4
        '
        Me.txtCosts4.Location = New System.Drawing.Point(300, 167)
        Me.txtCosts4.Name = "txtCosts4"
        Me.txtCosts4.ReadOnly = True
        Me.txtCosts4.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts4.TabIndex = 23
        '
        'txtDetails4
        '
        Me.txtDetails4.Location = New System.Drawing.Point(400, 167)
        Me.txtDetails4.Name = "txtDetails4"
        Me.txtDetails4.ReadOnly = True
        Me.txtDetails4.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails4.TabIndex = 24
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10, 197)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(180, 20)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "Travel"
        '
        'lblBudbit5
        '
        Me.lblBudbit5.Location = New System.Drawing.Point(200, 197)
        Me.lblBudbit5.Name = "lblBudbit5"
        Me.lblBudbit5.Size = New System.Drawing.Size(90, 20)
        Me.lblBudbit5.TabIndex = 26
        Me.lblBudbit5.Text = ""
        '
        'txtCosts5
        '
        Me.txtCosts5.Location = New System.Drawing.Point(300, 195)
        Me.txtCosts5.Name = "txtCosts5"
        Me.txtCosts5.ReadOnly = True
        Me.txtCosts5.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts5.TabIndex = 27
        '
        'txtDetails5
        '
        Me.txtDetails5.Location = New System.Drawing.Point(400, 195)
        Me.txtDetails5.Name = "txtDetails5"
        Me.txtDetails5.ReadOnly = True
        Me.txtDetails5.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails5.TabIndex = 28
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(10, 225)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(180, 20)
        Me.Label25.TabIndex = 29
        Me.Label25.Text = "Capital"
        '
        'lblBudbit6
        '
        Me.lblBudbit6.Location = New System.Drawing.Point(200, 225)
        Me.lblBudbit6.Name = "lblBudbit6"
        Me.lblBudbit6.Size = New System.Drawing.Size(90, 20)
        Me.lblBudbit6.TabIndex = 30
        Me.lblBudbit6.Text = ""
        '
        'txtCosts6
        '
        Me.txtCosts6.Location = New System.Drawing.Point(300, 223)
        Me.txtCosts6.Name = "txtCosts6"
        Me.txtCosts6.ReadOnly = True
        Me.txtCosts6.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts6.TabIndex = 31
        '
        'txtDetails6
        '
        Me.txtDetails6.Location = New System.Drawing.Point(400, 223)
        Me.txtDetails6.Name = "txtDetails6"
        Me.txtDetails6.ReadOnly = True
        Me.txtDetails6.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails6.TabIndex = 32
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(10, 253)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(180, 20)
        Me.Label26.TabIndex = 33
        Me.Label26.Text = "Other"
        '
        'lblBudbit7
        '
        Me.lblBudbit7.Location = New System.Drawing.Point(200, 253)
        Me.lblBudbit7.Name = "lblBudbit7"
        Me.lblBudbit7.Size = New System.Drawing.Size(90, 20)
        Me.lblBudbit7.TabIndex = 34
        Me.lblBudbit7.Text = ""
        '
        'txtCosts7
        '
        Me.txtCosts7.Location = New System.Drawing.Point(300, 251)
        Me.txtCosts7.Name = "txtCosts7"
        Me.txtCosts7.ReadOnly = True
        Me.txtCosts7.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts7.TabIndex = 35
        '
        'txtDetails7
        '
        Me.txtDetails7.Location = New System.Drawing.Point(400, 251)
        Me.txtDetails7.Name = "txtDetails7"
        Me.txtDetails7.ReadOnly = True
        Me.txtDetails7.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails7.TabIndex = 36
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(10, 281)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(180, 20)
        Me.Label27.TabIndex = 37
        Me.Label27.Text = "Recoveries"
        '
        'txtCosts8
        '
        Me.txtCosts8.Location = New System.Drawing.Point(300, 279)
        Me.txtCosts8.Name = "txtCosts8"
        Me.txtCosts8.ReadOnly = True
        Me.txtCosts8.Size = New System.Drawing.Size(90, 20)
        Me.txtCosts8.TabIndex = 38
        '
        'txtDetails8
        '
        Me.txtDetails8.Location = New System.Drawing.Point(400, 279)
        Me.txtDetails8.Name = "txtDetails8"
        Me.txtDetails8.ReadOnly = True
        Me.txtDetails8.Size = New System.Drawing.Size(500, 20)
        Me.txtDetails8.TabIndex = 39
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(10, 310)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(600, 20)
        Me.Label32.TabIndex = 40
        Me.Label32.Text = "Recoveries are not counted in the total costs; they reduce the student income."
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(10, 330)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(600, 20)
        Me.Label33.TabIndex = 41
        Me.Label33.Text = "The totals are on the Summary page."
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(10, 360)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(130, 28)
        Me.Button3.TabIndex = 42
        Me.Button3.Text = "Return to course"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label38)
        Me.Panel10.Controls.Add(Me.Label34)
        Me.Panel10.Controls.Add(Me.Label37)
        Me.Panel10.Controls.Add(Me.lblGross1)
        Me.Panel10.Controls.Add(Me.Label36)
        Me.Panel10.Controls.Add(Me.lblGross0)
        Me.Panel10.Controls.Add(Me.Label47)
        Me.Panel10.Controls.Add(Me.txtStudentIncome)
        Me.Panel10.Controls.Add(Me.Label35)
        Me.Panel10.Controls.Add(Me.lblSurplus1)
        Me.Panel10.Controls.Add(Me.Label46)
        Me.Panel10.Controls.Add(Me.lblSurplus0)
        Me.Panel10.Controls.Add(Me.Label45)
        Me.Panel10.Controls.Add(Me.lblTotalCosts)
        Me.Panel10.Controls.Add(Me.Label44)
        Me.Panel10.Controls.Add(Me.lblBudget)
        Me.Panel10.Controls.Add(Me.Label43)
        Me.Panel10.Controls.Add(Me.Label15)
        Me.Panel10.AutoScroll = True
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Name = "Panel10"
        Me.Panel10.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(300, 20)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Summary of the course finances"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(10, 42)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(220, 20)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "Total budget"
        '
        'lblBudget
        '
        Me.lblBudget.Location = New System.Drawing.Point(240, 42)
        Me.lblBudget.Name = "lblBudget"
        Me.lblBudget.Size = New System.Drawing.Size(100, 20)
        Me.lblBudget.TabIndex = 2
        Me.lblBudget.Text = ""
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(10, 70)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(220, 20)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "Total costs"
        '
        'lblTotalCosts
        '
        Me.lblTotalCosts.Location = New System.Drawing.Point(240, 70)
        Me.lblTotalCosts.Name = "lblTotalCosts"
        Me.lblTotalCosts.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalCosts.TabIndex = 4
        Me.lblTotalCosts.Text = ""
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(10, 98)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(220, 20)
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "Surplus"
        '
        'lblSurplus0
        '
        Me.lblSurplus0.Location = New System.Drawing.Point(240, 98)
        Me.lblSurplus0.Name = "lblSurplus0"
        Me.lblSurplus0.Size = New System.Drawing.Size(100, 20)
        Me.lblSurplus0.TabIndex = 6
        Me.lblSurplus0.Text = ""
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(10, 126)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(220, 20)
        Me.Label46.TabIndex = 7
        Me.Label46.Text = "Surplus (% of budget)"
        '
        'lblSurplus1
        '
        Me.lblSurplus1.Location = New System.Drawing.Point(240, 126)
        Me.lblSurplus1.Name = "lblSurplus1"
        Me.lblSurplus1.Size = New System.Drawing.Size(100, 20)
        Me.lblSurplus1.TabIndex = 8
        Me.lblSurplus1.Text = ""
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(10, 154)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(220, 20)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "Student income"
        '
        'txtStudentIncome
        '
        Me.txtStudentIncome.Location = New System.Drawing.Point(240, 152)
        Me.txtStudentIncome.Name = "txtStudentIncome"
        Me.txtStudentIncome.Size = New System.Drawing.Size(100, 20)
        Me.txtStudentIncome.TabIndex = 10
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(10, 182)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(220, 20)
        Me.Label47.TabIndex = 11
        Me.Label47.Text = "Budget plus student income"
        '
        'lblGross0
        '
        Me.lblGross0.Location = New System.Drawing.Point(240, 182)
        Me.lblGross0.Name = "lblGross0"
        Me.lblGross0.Size = New System.Drawing.Size(100, 20)
        Me.lblGross0.TabIndex = 12
        Me.lblGross0.Text = ""
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(10, 210)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(220, 20)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "Student income less recoveries"
        '
        'lblGross1
        '
        Me.lblGross1.Location = New System.Drawing.Point(240, 210)
        Me.lblGross1.Name = "lblGross1"
        Me.lblGross1.Size = New System.Drawing.Size(100, 20)
        Me.lblGross1.TabIndex = 14
        Me.lblGross1.Text = ""
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(10, 250)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(400, 20)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "Press Enter to save the student income"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(10, 275)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(400, 20)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "Amounts are in dollars"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(10, 300)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(400, 20)
        Me.Label38.TabIndex = 17
        Me.Label38.Text = "Costs are entered on the Costs page"
        '
        'frmStarCourses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 700)
        Me.Controls.Add(Me.TabControl2)
        Me.Name = "frmStarCourses"
        Me.Text = "Courses"
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
