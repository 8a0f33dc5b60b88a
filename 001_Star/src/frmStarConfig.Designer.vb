<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStarConfig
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStarConfig))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdUsers = New System.Windows.Forms.Button
        Me.cmdOther = New System.Windows.Forms.Button
        Me.picStars = New System.Windows.Forms.PictureBox
        Me.cmdSummary = New System.Windows.Forms.Button
        Me.cmdBudgets = New System.Windows.Forms.Button
        Me.cmdOverheads = New System.Windows.Forms.Button
        Me.CmdIncome = New System.Windows.Forms.Button
        Me.cmdLinks = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkAllocate = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkFade = New System.Windows.Forms.CheckBox
        Me.pnlVersion = New System.Windows.Forms.Panel
        Me.Label57 = New System.Windows.Forms.Label
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.cmdSkip = New System.Windows.Forms.Button
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.lblNewStandards = New System.Windows.Forms.Label
        Me.lblNewStar = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmdVersioncheck = New System.Windows.Forms.Button
        Me.cmbAutocheck = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSchoolNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtCMPath = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.optNeither = New System.Windows.Forms.RadioButton
        Me.optKamar = New System.Windows.Forms.RadioButton
        Me.optMUSAC = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optVerlatest = New System.Windows.Forms.RadioButton
        Me.optVerall = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblWishlisttotal = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdPrintwishes = New System.Windows.Forms.Button
        Me.grdWishes = New FlexCell.Grid
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblTotal2 = New System.Windows.Forms.Label
        Me.lblTotal1 = New System.Windows.Forms.Label
        Me.lblContingencies = New System.Windows.Forms.Label
        Me.lblOverheads = New System.Windows.Forms.Label
        Me.grdBudgets = New FlexCell.Grid
        Me.Button5 = New System.Windows.Forms.Button
        Me.cmdWhat3 = New System.Windows.Forms.Button
        Me.cmdWhat2 = New System.Windows.Forms.Button
        Me.cmdWhat1 = New System.Windows.Forms.Button
        Me.lblInc1 = New System.Windows.Forms.Label
        Me.txtIncome4 = New System.Windows.Forms.TextBox
        Me.txtIncome3 = New System.Windows.Forms.TextBox
        Me.txtIncome2 = New System.Windows.Forms.TextBox
        Me.txtIncome1 = New System.Windows.Forms.TextBox
        Me.txtIncome0 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblTotal0 = New System.Windows.Forms.Label
        Me.lblIncome1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblIncome0 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblInc0 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lblTotalbudget = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.lblTotalCosts = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblBud2 = New System.Windows.Forms.Label
        Me.lblBud4 = New System.Windows.Forms.Label
        Me.lblBud5 = New System.Windows.Forms.Label
        Me.lblBud6 = New System.Windows.Forms.Label
        Me.lblBud7 = New System.Windows.Forms.Label
        Me.lblBud0 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtDetails7 = New System.Windows.Forms.TextBox
        Me.txtDetails6 = New System.Windows.Forms.TextBox
        Me.txtDetails5 = New System.Windows.Forms.TextBox
        Me.txtDetails4 = New System.Windows.Forms.TextBox
        Me.txtDetails2 = New System.Windows.Forms.TextBox
        Me.txtDetails0 = New System.Windows.Forms.TextBox
        Me.txtCosts7 = New System.Windows.Forms.TextBox
        Me.txtCosts6 = New System.Windows.Forms.TextBox
        Me.txtCosts5 = New System.Windows.Forms.TextBox
        Me.txtCosts4 = New System.Windows.Forms.TextBox
        Me.txtCosts2 = New System.Windows.Forms.TextBox
        Me.txtCosts0 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.optDeduct1 = New System.Windows.Forms.RadioButton
        Me.optDeduct0 = New System.Windows.Forms.RadioButton
        Me.grdBud2 = New FlexCell.Grid
        Me.cmdPrintBudgets = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.grdHold = New FlexCell.Grid
        Me.grdBudgetDetails = New FlexCell.Grid
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.grdReport = New FlexCell.Grid
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtOtherIncome = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtOthercosts = New System.Windows.Forms.TextBox
        Me.txtOtherDetails = New System.Windows.Forms.TextBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.cmdViewpassword = New System.Windows.Forms.Button
        Me.Label61 = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lstUsers = New System.Windows.Forms.ListBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkPasswords = New System.Windows.Forms.CheckBox
        Me.chkViewonly = New System.Windows.Forms.CheckBox
        Me.chkUtils = New System.Windows.Forms.CheckBox
        Me.chkConfig = New System.Windows.Forms.CheckBox
        Me.chkPrinting = New System.Windows.Forms.CheckBox
        Me.chkUsers = New System.Windows.Forms.CheckBox
        Me.chkCourses = New System.Windows.Forms.CheckBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.cmdDeluser = New System.Windows.Forms.Button
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtLogin = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.cmdAdduser = New System.Windows.Forms.Button
        Me.Folderdiag1 = New System.Windows.Forms.FolderBrowserDialog
        Me.cpd1 = New C1.C1PrintDocument.C1PrintDocument
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.optEdge = New System.Windows.Forms.RadioButton
        Me.Button6 = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picStars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.pnlVersion.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(988, 676)
        Me.SplitContainer1.SplitterDistance = 137
        Me.SplitContainer1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.cmdUsers)
        Me.Panel1.Controls.Add(Me.cmdOther)
        Me.Panel1.Controls.Add(Me.picStars)
        Me.Panel1.Controls.Add(Me.cmdSummary)
        Me.Panel1.Controls.Add(Me.cmdBudgets)
        Me.Panel1.Controls.Add(Me.cmdOverheads)
        Me.Panel1.Controls.Add(Me.CmdIncome)
        Me.Panel1.Controls.Add(Me.cmdLinks)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(137, 676)
        Me.Panel1.TabIndex = 0
        '
        'cmdUsers
        '
        Me.cmdUsers.Location = New System.Drawing.Point(12, 34)
        Me.cmdUsers.Name = "cmdUsers"
        Me.cmdUsers.Size = New System.Drawing.Size(114, 47)
        Me.cmdUsers.TabIndex = 19
        Me.cmdUsers.Text = "Users"
        Me.cmdUsers.UseVisualStyleBackColor = True
        '
        'cmdOther
        '
        Me.cmdOther.Location = New System.Drawing.Point(12, 246)
        Me.cmdOther.Name = "cmdOther"
        Me.cmdOther.Size = New System.Drawing.Size(114, 47)
        Me.cmdOther.TabIndex = 18
        Me.cmdOther.Text = "Other Income and Expediture"
        Me.cmdOther.UseVisualStyleBackColor = True
        '
        'picStars
        '
        Me.picStars.Image = CType(resources.GetObject("picStars.Image"), System.Drawing.Image)
        Me.picStars.Location = New System.Drawing.Point(51, 455)
        Me.picStars.Name = "picStars"
        Me.picStars.Size = New System.Drawing.Size(58, 36)
        Me.picStars.TabIndex = 17
        Me.picStars.TabStop = False
        Me.picStars.Visible = False
        '
        'cmdSummary
        '
        Me.cmdSummary.Location = New System.Drawing.Point(12, 356)
        Me.cmdSummary.Name = "cmdSummary"
        Me.cmdSummary.Size = New System.Drawing.Size(114, 47)
        Me.cmdSummary.TabIndex = 4
        Me.cmdSummary.Text = "Budget Summary"
        Me.cmdSummary.UseVisualStyleBackColor = True
        '
        'cmdBudgets
        '
        Me.cmdBudgets.Location = New System.Drawing.Point(12, 299)
        Me.cmdBudgets.Name = "cmdBudgets"
        Me.cmdBudgets.Size = New System.Drawing.Size(114, 47)
        Me.cmdBudgets.TabIndex = 3
        Me.cmdBudgets.Text = "Budget Details"
        Me.cmdBudgets.UseVisualStyleBackColor = True
        '
        'cmdOverheads
        '
        Me.cmdOverheads.Location = New System.Drawing.Point(12, 193)
        Me.cmdOverheads.Name = "cmdOverheads"
        Me.cmdOverheads.Size = New System.Drawing.Size(114, 47)
        Me.cmdOverheads.TabIndex = 2
        Me.cmdOverheads.Text = "Overhead Costs"
        Me.cmdOverheads.UseVisualStyleBackColor = True
        '
        'CmdIncome
        '
        Me.CmdIncome.Location = New System.Drawing.Point(12, 140)
        Me.CmdIncome.Name = "CmdIncome"
        Me.CmdIncome.Size = New System.Drawing.Size(114, 47)
        Me.CmdIncome.TabIndex = 1
        Me.CmdIncome.Text = "Income Details"
        Me.CmdIncome.UseVisualStyleBackColor = True
        '
        'cmdLinks
        '
        Me.cmdLinks.Location = New System.Drawing.Point(12, 87)
        Me.cmdLinks.Name = "cmdLinks"
        Me.cmdLinks.Size = New System.Drawing.Size(114, 47)
        Me.cmdLinks.TabIndex = 0
        Me.cmdLinks.Text = "Default Settings"
        Me.cmdLinks.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(847, 676)
        Me.Panel2.TabIndex = 0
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
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(847, 676)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Black
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(839, 650)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Blank"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(833, 644)
        Me.Panel3.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(839, 650)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Links"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.Controls.Add(Me.GroupBox7)
        Me.Panel4.Controls.Add(Me.GroupBox6)
        Me.Panel4.Controls.Add(Me.pnlVersion)
        Me.Panel4.Controls.Add(Me.GroupBox4)
        Me.Panel4.Controls.Add(Me.GroupBox2)
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Controls.Add(Me.GroupBox3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(833, 644)
        Me.Panel4.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkAllocate)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(339, 507)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(309, 72)
        Me.GroupBox7.TabIndex = 14
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Auto-allocation of course code"
        '
        'chkAllocate
        '
        Me.chkAllocate.AutoSize = True
        Me.chkAllocate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAllocate.Location = New System.Drawing.Point(6, 30)
        Me.chkAllocate.Name = "chkAllocate"
        Me.chkAllocate.Size = New System.Drawing.Size(281, 20)
        Me.chkAllocate.TabIndex = 4
        Me.chkAllocate.Text = "Yes, it's lovely, but we'd prefer to turn it OFF"
        Me.chkAllocate.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkFade)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(19, 507)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(309, 72)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "The entry screen fade-in"
        '
        'chkFade
        '
        Me.chkFade.AutoSize = True
        Me.chkFade.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFade.Location = New System.Drawing.Point(6, 30)
        Me.chkFade.Name = "chkFade"
        Me.chkFade.Size = New System.Drawing.Size(281, 20)
        Me.chkFade.TabIndex = 4
        Me.chkFade.Text = "Yes, it's lovely, but we'd prefer to turn it OFF"
        Me.chkFade.UseVisualStyleBackColor = True
        '
        'pnlVersion
        '
        Me.pnlVersion.BackColor = System.Drawing.Color.Khaki
        Me.pnlVersion.Controls.Add(Me.Label57)
        Me.pnlVersion.Controls.Add(Me.pb1)
        Me.pnlVersion.Controls.Add(Me.cmdSkip)
        Me.pnlVersion.Controls.Add(Me.cmdDownload)
        Me.pnlVersion.Controls.Add(Me.lblNewStandards)
        Me.pnlVersion.Controls.Add(Me.lblNewStar)
        Me.pnlVersion.Controls.Add(Me.Label56)
        Me.pnlVersion.Location = New System.Drawing.Point(686, 287)
        Me.pnlVersion.Name = "pnlVersion"
        Me.pnlVersion.Size = New System.Drawing.Size(336, 196)
        Me.pnlVersion.TabIndex = 12
        Me.pnlVersion.Visible = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(32, 147)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(0, 13)
        Me.Label57.TabIndex = 8
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(35, 163)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(272, 19)
        Me.pb1.TabIndex = 7
        '
        'cmdSkip
        '
        Me.cmdSkip.BackColor = System.Drawing.Color.White
        Me.cmdSkip.Location = New System.Drawing.Point(174, 96)
        Me.cmdSkip.Name = "cmdSkip"
        Me.cmdSkip.Size = New System.Drawing.Size(133, 30)
        Me.cmdSkip.TabIndex = 4
        Me.cmdSkip.Text = "Not now"
        Me.cmdSkip.UseVisualStyleBackColor = False
        '
        'cmdDownload
        '
        Me.cmdDownload.BackColor = System.Drawing.Color.White
        Me.cmdDownload.Location = New System.Drawing.Point(35, 96)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(133, 30)
        Me.cmdDownload.TabIndex = 3
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = False
        '
        'lblNewStandards
        '
        Me.lblNewStandards.AutoSize = True
        Me.lblNewStandards.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewStandards.Location = New System.Drawing.Point(15, 71)
        Me.lblNewStandards.Name = "lblNewStandards"
        Me.lblNewStandards.Size = New System.Drawing.Size(307, 16)
        Me.lblNewStandards.TabIndex = 2
        Me.lblNewStandards.Text = "Standards file dd/mm/yyyy is available for download"
        '
        'lblNewStar
        '
        Me.lblNewStar.AutoSize = True
        Me.lblNewStar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewStar.Location = New System.Drawing.Point(43, 45)
        Me.lblNewStar.Name = "lblNewStar"
        Me.lblNewStar.Size = New System.Drawing.Size(253, 16)
        Me.lblNewStar.TabIndex = 1
        Me.lblNewStar.Text = "Star version x.x.x is available for download"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(77, 18)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(183, 16)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "Checking for a new version"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdVersioncheck)
        Me.GroupBox4.Controls.Add(Me.cmbAutocheck)
        Me.GroupBox4.Controls.Add(Me.Label55)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(19, 389)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(629, 109)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Checking automatically for a new version "
        '
        'cmdVersioncheck
        '
        Me.cmdVersioncheck.Location = New System.Drawing.Point(449, 63)
        Me.cmdVersioncheck.Name = "cmdVersioncheck"
        Me.cmdVersioncheck.Size = New System.Drawing.Size(127, 30)
        Me.cmdVersioncheck.TabIndex = 4
        Me.cmdVersioncheck.Text = "Check now"
        Me.cmdVersioncheck.UseVisualStyleBackColor = True
        '
        'cmbAutocheck
        '
        Me.cmbAutocheck.FormattingEnabled = True
        Me.cmbAutocheck.Location = New System.Drawing.Point(28, 70)
        Me.cmbAutocheck.Name = "cmbAutocheck"
        Me.cmbAutocheck.Size = New System.Drawing.Size(300, 24)
        Me.cmbAutocheck.TabIndex = 3
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(25, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(550, 32)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "The program can check the Selbetor Software website to see if there is a new versi" & _
            "on of the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "program or of the standards file available."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSchoolNo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(19, 250)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(629, 51)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " MOE Number "
        '
        'txtSchoolNo
        '
        Me.txtSchoolNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSchoolNo.Location = New System.Drawing.Point(384, 18)
        Me.txtSchoolNo.Name = "txtSchoolNo"
        Me.txtSchoolNo.Size = New System.Drawing.Size(85, 22)
        Me.txtSchoolNo.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(222, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "What is your school's MOE number?"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.optEdge)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txtCMPath)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.optNeither)
        Me.GroupBox1.Controls.Add(Me.optKamar)
        Me.GroupBox1.Controls.Add(Me.optMUSAC)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(19, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(629, 224)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Package Links "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(384, 135)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(226, 26)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Help on linking to Kamar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtCMPath
        '
        Me.txtCMPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCMPath.Location = New System.Drawing.Point(384, 80)
        Me.txtCMPath.Name = "txtCMPath"
        Me.txtCMPath.Size = New System.Drawing.Size(227, 22)
        Me.txtCMPath.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(427, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 48)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Click below to specify" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the path to the Classroom " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Manager package"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optNeither
        '
        Me.optNeither.AutoSize = True
        Me.optNeither.Location = New System.Drawing.Point(28, 167)
        Me.optNeither.Name = "optNeither"
        Me.optNeither.Size = New System.Drawing.Size(189, 20)
        Me.optNeither.TabIndex = 4
        Me.optNeither.TabStop = True
        Me.optNeither.Text = "WE are using none of these"
        Me.optNeither.UseVisualStyleBackColor = True
        '
        'optKamar
        '
        Me.optKamar.AutoSize = True
        Me.optKamar.Location = New System.Drawing.Point(28, 139)
        Me.optKamar.Name = "optKamar"
        Me.optKamar.Size = New System.Drawing.Size(253, 20)
        Me.optKamar.TabIndex = 3
        Me.optKamar.TabStop = True
        Me.optKamar.Text = "WE are using Kamar, PCSchool or IES"
        Me.optKamar.UseVisualStyleBackColor = True
        '
        'optMUSAC
        '
        Me.optMUSAC.AutoSize = True
        Me.optMUSAC.Location = New System.Drawing.Point(28, 83)
        Me.optMUSAC.Name = "optMUSAC"
        Me.optMUSAC.Size = New System.Drawing.Size(292, 20)
        Me.optMUSAC.TabIndex = 2
        Me.optMUSAC.TabStop = True
        Me.optMUSAC.Text = "WE are using MUSAC's Classroom Manager"
        Me.optMUSAC.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(390, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "If so, the information stored there will be available in this package"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(334, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Is you school using one of these SMS systems?"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optVerlatest)
        Me.GroupBox3.Controls.Add(Me.optVerall)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(19, 305)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(629, 73)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Selection of Unit Standards "
        '
        'optVerlatest
        '
        Me.optVerlatest.AutoSize = True
        Me.optVerlatest.Location = New System.Drawing.Point(384, 44)
        Me.optVerlatest.Name = "optVerlatest"
        Me.optVerlatest.Size = New System.Drawing.Size(193, 20)
        Me.optVerlatest.TabIndex = 2
        Me.optVerlatest.TabStop = True
        Me.optVerlatest.Text = "Show only LATESTversions"
        Me.optVerlatest.UseVisualStyleBackColor = True
        '
        'optVerall
        '
        Me.optVerall.AutoSize = True
        Me.optVerall.Location = New System.Drawing.Point(384, 18)
        Me.optVerall.Name = "optVerall"
        Me.optVerall.Size = New System.Drawing.Size(139, 20)
        Me.optVerall.TabIndex = 1
        Me.optVerall.TabStop = True
        Me.optVerall.Text = "Show ALL versions"
        Me.optVerall.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(304, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "When selecting unit standards to attach to courses"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(839, 650)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Income"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel5.Controls.Add(Me.lblWishlisttotal)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.cmdPrintwishes)
        Me.Panel5.Controls.Add(Me.grdWishes)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.lblTotal2)
        Me.Panel5.Controls.Add(Me.lblTotal1)
        Me.Panel5.Controls.Add(Me.lblContingencies)
        Me.Panel5.Controls.Add(Me.lblOverheads)
        Me.Panel5.Controls.Add(Me.grdBudgets)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.cmdWhat3)
        Me.Panel5.Controls.Add(Me.cmdWhat2)
        Me.Panel5.Controls.Add(Me.cmdWhat1)
        Me.Panel5.Controls.Add(Me.lblInc1)
        Me.Panel5.Controls.Add(Me.txtIncome4)
        Me.Panel5.Controls.Add(Me.txtIncome3)
        Me.Panel5.Controls.Add(Me.txtIncome2)
        Me.Panel5.Controls.Add(Me.txtIncome1)
        Me.Panel5.Controls.Add(Me.txtIncome0)
        Me.Panel5.Controls.Add(Me.Label20)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Controls.Add(Me.Label16)
        Me.Panel5.Controls.Add(Me.lblTotal0)
        Me.Panel5.Controls.Add(Me.lblIncome1)
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.lblIncome0)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.lblInc0)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(839, 650)
        Me.Panel5.TabIndex = 1
        '
        'lblWishlisttotal
        '
        Me.lblWishlisttotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWishlisttotal.BackColor = System.Drawing.Color.White
        Me.lblWishlisttotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWishlisttotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWishlisttotal.Location = New System.Drawing.Point(743, 361)
        Me.lblWishlisttotal.Name = "lblWishlisttotal"
        Me.lblWishlisttotal.Size = New System.Drawing.Size(79, 21)
        Me.lblWishlisttotal.TabIndex = 37
        Me.lblWishlisttotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(625, 365)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Total of wish list costs"
        '
        'cmdPrintwishes
        '
        Me.cmdPrintwishes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintwishes.Location = New System.Drawing.Point(444, 360)
        Me.cmdPrintwishes.Name = "cmdPrintwishes"
        Me.cmdPrintwishes.Size = New System.Drawing.Size(120, 22)
        Me.cmdPrintwishes.TabIndex = 35
        Me.cmdPrintwishes.Text = "Print wish list"
        Me.cmdPrintwishes.UseVisualStyleBackColor = True
        '
        'grdWishes
        '
        Me.grdWishes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdWishes.CheckedImage = CType(resources.GetObject("grdWishes.CheckedImage"), System.Drawing.Bitmap)
        Me.grdWishes.ExtendLastCol = True
        Me.grdWishes.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdWishes.Location = New System.Drawing.Point(444, 129)
        Me.grdWishes.Name = "grdWishes"
        Me.grdWishes.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdWishes.Size = New System.Drawing.Size(378, 225)
        Me.grdWishes.TabIndex = 34
        Me.grdWishes.UncheckedImage = CType(resources.GetObject("grdWishes.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(442, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(311, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Wish list (in case you have money left over) (Double-click to edit)"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(332, 359)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(76, 22)
        Me.Button3.TabIndex = 32
        Me.Button3.Text = "What's this?"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(332, 313)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 22)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "What's this?"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblTotal2
        '
        Me.lblTotal2.BackColor = System.Drawing.Color.White
        Me.lblTotal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal2.Location = New System.Drawing.Point(214, 361)
        Me.lblTotal2.Name = "lblTotal2"
        Me.lblTotal2.Size = New System.Drawing.Size(107, 21)
        Me.lblTotal2.TabIndex = 30
        Me.lblTotal2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal1
        '
        Me.lblTotal1.BackColor = System.Drawing.Color.White
        Me.lblTotal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal1.Location = New System.Drawing.Point(214, 338)
        Me.lblTotal1.Name = "lblTotal1"
        Me.lblTotal1.Size = New System.Drawing.Size(107, 21)
        Me.lblTotal1.TabIndex = 29
        Me.lblTotal1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblContingencies
        '
        Me.lblContingencies.BackColor = System.Drawing.Color.White
        Me.lblContingencies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblContingencies.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContingencies.Location = New System.Drawing.Point(214, 315)
        Me.lblContingencies.Name = "lblContingencies"
        Me.lblContingencies.Size = New System.Drawing.Size(107, 21)
        Me.lblContingencies.TabIndex = 28
        Me.lblContingencies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOverheads
        '
        Me.lblOverheads.BackColor = System.Drawing.Color.White
        Me.lblOverheads.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOverheads.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOverheads.Location = New System.Drawing.Point(214, 292)
        Me.lblOverheads.Name = "lblOverheads"
        Me.lblOverheads.Size = New System.Drawing.Size(107, 21)
        Me.lblOverheads.TabIndex = 27
        Me.lblOverheads.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdBudgets
        '
        Me.grdBudgets.CheckedImage = CType(resources.GetObject("grdBudgets.CheckedImage"), System.Drawing.Bitmap)
        Me.grdBudgets.ExtendLastCol = True
        Me.grdBudgets.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdBudgets.Location = New System.Drawing.Point(445, 421)
        Me.grdBudgets.Name = "grdBudgets"
        Me.grdBudgets.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdBudgets.Size = New System.Drawing.Size(377, 210)
        Me.grdBudgets.TabIndex = 26
        Me.grdBudgets.UncheckedImage = CType(resources.GetObject("grdBudgets.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdBudgets.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(332, 291)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(76, 22)
        Me.Button5.TabIndex = 25
        Me.Button5.Text = "What's this?"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'cmdWhat3
        '
        Me.cmdWhat3.Location = New System.Drawing.Point(332, 224)
        Me.cmdWhat3.Name = "cmdWhat3"
        Me.cmdWhat3.Size = New System.Drawing.Size(76, 22)
        Me.cmdWhat3.TabIndex = 24
        Me.cmdWhat3.Text = "What's this?"
        Me.cmdWhat3.UseVisualStyleBackColor = True
        '
        'cmdWhat2
        '
        Me.cmdWhat2.Location = New System.Drawing.Point(332, 149)
        Me.cmdWhat2.Name = "cmdWhat2"
        Me.cmdWhat2.Size = New System.Drawing.Size(76, 22)
        Me.cmdWhat2.TabIndex = 23
        Me.cmdWhat2.Text = "What's this?"
        Me.cmdWhat2.UseVisualStyleBackColor = True
        '
        'cmdWhat1
        '
        Me.cmdWhat1.Location = New System.Drawing.Point(332, 126)
        Me.cmdWhat1.Name = "cmdWhat1"
        Me.cmdWhat1.Size = New System.Drawing.Size(76, 22)
        Me.cmdWhat1.TabIndex = 22
        Me.cmdWhat1.Text = "What's this?"
        Me.cmdWhat1.UseVisualStyleBackColor = True
        '
        'lblInc1
        '
        Me.lblInc1.AutoSize = True
        Me.lblInc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInc1.Location = New System.Drawing.Point(442, 402)
        Me.lblInc1.Name = "lblInc1"
        Me.lblInc1.Size = New System.Drawing.Size(87, 16)
        Me.lblInc1.TabIndex = 21
        Me.lblInc1.Text = "Budgets for"
        Me.lblInc1.Visible = False
        '
        'txtIncome4
        '
        Me.txtIncome4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncome4.Location = New System.Drawing.Point(214, 224)
        Me.txtIncome4.Name = "txtIncome4"
        Me.txtIncome4.Size = New System.Drawing.Size(107, 22)
        Me.txtIncome4.TabIndex = 20
        Me.txtIncome4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncome3
        '
        Me.txtIncome3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncome3.Location = New System.Drawing.Point(214, 199)
        Me.txtIncome3.Name = "txtIncome3"
        Me.txtIncome3.Size = New System.Drawing.Size(107, 22)
        Me.txtIncome3.TabIndex = 19
        Me.txtIncome3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncome2
        '
        Me.txtIncome2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncome2.Location = New System.Drawing.Point(214, 174)
        Me.txtIncome2.Name = "txtIncome2"
        Me.txtIncome2.Size = New System.Drawing.Size(107, 22)
        Me.txtIncome2.TabIndex = 18
        Me.txtIncome2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncome1
        '
        Me.txtIncome1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncome1.Location = New System.Drawing.Point(214, 149)
        Me.txtIncome1.Name = "txtIncome1"
        Me.txtIncome1.Size = New System.Drawing.Size(107, 22)
        Me.txtIncome1.TabIndex = 17
        Me.txtIncome1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncome0
        '
        Me.txtIncome0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncome0.Location = New System.Drawing.Point(214, 126)
        Me.txtIncome0.Name = "txtIncome0"
        Me.txtIncome0.Size = New System.Drawing.Size(107, 22)
        Me.txtIncome0.TabIndex = 16
        Me.txtIncome0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(28, 364)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 13)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Total Unbudgeted"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(28, 341)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(109, 13)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Budgeted for Courses"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(28, 318)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Budgeted for Contingencies"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(28, 295)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Budgeted for Overheads"
        '
        'lblTotal0
        '
        Me.lblTotal0.BackColor = System.Drawing.Color.White
        Me.lblTotal0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal0.Location = New System.Drawing.Point(214, 249)
        Me.lblTotal0.Name = "lblTotal0"
        Me.lblTotal0.Size = New System.Drawing.Size(107, 21)
        Me.lblTotal0.TabIndex = 9
        Me.lblTotal0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIncome1
        '
        Me.lblIncome1.AutoSize = True
        Me.lblIncome1.Location = New System.Drawing.Point(28, 252)
        Me.lblIncome1.Name = "lblIncome1"
        Me.lblIncome1.Size = New System.Drawing.Size(91, 13)
        Me.lblIncome1.TabIndex = 8
        Me.lblIncome1.Text = "Total available for"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 229)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(114, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Fourth quarter balance"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(28, 204)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Third quarter estimate"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(28, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Second quarter estimate"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 154)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "First quarter estimate"
        '
        'lblIncome0
        '
        Me.lblIncome0.AutoSize = True
        Me.lblIncome0.Location = New System.Drawing.Point(28, 129)
        Me.lblIncome0.Name = "lblIncome0"
        Me.lblIncome0.Size = New System.Drawing.Size(115, 13)
        Me.lblIncome0.TabIndex = 3
        Me.lblIncome0.Text = "Income carried forward"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(28, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Income"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Red
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(31, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(405, 30)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Please note that budgets are always GST Exclusive"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInc0
        '
        Me.lblInc0.AutoSize = True
        Me.lblInc0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInc0.Location = New System.Drawing.Point(27, 23)
        Me.lblInc0.Name = "lblInc0"
        Me.lblInc0.Size = New System.Drawing.Size(272, 16)
        Me.lblInc0.TabIndex = 0
        Me.lblInc0.Text = "Enter details of your annual income for"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(839, 650)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Overheads"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel6.Controls.Add(Me.lblTotalbudget)
        Me.Panel6.Controls.Add(Me.Label53)
        Me.Panel6.Controls.Add(Me.lblTotalCosts)
        Me.Panel6.Controls.Add(Me.Label51)
        Me.Panel6.Controls.Add(Me.Label49)
        Me.Panel6.Controls.Add(Me.Label48)
        Me.Panel6.Controls.Add(Me.Label47)
        Me.Panel6.Controls.Add(Me.lblBud2)
        Me.Panel6.Controls.Add(Me.lblBud4)
        Me.Panel6.Controls.Add(Me.lblBud5)
        Me.Panel6.Controls.Add(Me.lblBud6)
        Me.Panel6.Controls.Add(Me.lblBud7)
        Me.Panel6.Controls.Add(Me.lblBud0)
        Me.Panel6.Controls.Add(Me.Label36)
        Me.Panel6.Controls.Add(Me.txtDetails7)
        Me.Panel6.Controls.Add(Me.txtDetails6)
        Me.Panel6.Controls.Add(Me.txtDetails5)
        Me.Panel6.Controls.Add(Me.txtDetails4)
        Me.Panel6.Controls.Add(Me.txtDetails2)
        Me.Panel6.Controls.Add(Me.txtDetails0)
        Me.Panel6.Controls.Add(Me.txtCosts7)
        Me.Panel6.Controls.Add(Me.txtCosts6)
        Me.Panel6.Controls.Add(Me.txtCosts5)
        Me.Panel6.Controls.Add(Me.txtCosts4)
        Me.Panel6.Controls.Add(Me.txtCosts2)
        Me.Panel6.Controls.Add(Me.txtCosts0)
        Me.Panel6.Controls.Add(Me.Label33)
        Me.Panel6.Controls.Add(Me.Label32)
        Me.Panel6.Controls.Add(Me.Label31)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(839, 650)
        Me.Panel6.TabIndex = 1
        '
        'lblTotalbudget
        '
        Me.lblTotalbudget.BackColor = System.Drawing.Color.White
        Me.lblTotalbudget.Location = New System.Drawing.Point(158, 311)
        Me.lblTotalbudget.Name = "lblTotalbudget"
        Me.lblTotalbudget.Size = New System.Drawing.Size(73, 22)
        Me.lblTotalbudget.TabIndex = 79
        Me.lblTotalbudget.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(428, 25)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(329, 13)
        Me.Label53.TabIndex = 78
        Me.Label53.Text = "Click in a 'Cost' or 'Details' box (with a blue edge) to enter information"
        '
        'lblTotalCosts
        '
        Me.lblTotalCosts.BackColor = System.Drawing.Color.White
        Me.lblTotalCosts.Location = New System.Drawing.Point(245, 311)
        Me.lblTotalCosts.Name = "lblTotalCosts"
        Me.lblTotalCosts.Size = New System.Drawing.Size(81, 22)
        Me.lblTotalCosts.TabIndex = 77
        Me.lblTotalCosts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(660, 318)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(53, 13)
        Me.Label51.TabIndex = 76
        Me.Label51.Text = "Surplus %"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(729, 311)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(71, 22)
        Me.Label49.TabIndex = 74
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(546, 311)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(71, 22)
        Me.Label48.TabIndex = 73
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(346, 318)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(185, 13)
        Me.Label47.TabIndex = 72
        Me.Label47.Text = "Surplus (to be rolled over to next year)"
        '
        'lblBud2
        '
        Me.lblBud2.BackColor = System.Drawing.Color.White
        Me.lblBud2.Location = New System.Drawing.Point(160, 148)
        Me.lblBud2.Name = "lblBud2"
        Me.lblBud2.Size = New System.Drawing.Size(71, 22)
        Me.lblBud2.TabIndex = 68
        Me.lblBud2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBud4
        '
        Me.lblBud4.BackColor = System.Drawing.Color.White
        Me.lblBud4.Location = New System.Drawing.Point(160, 176)
        Me.lblBud4.Name = "lblBud4"
        Me.lblBud4.Size = New System.Drawing.Size(71, 22)
        Me.lblBud4.TabIndex = 67
        Me.lblBud4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBud5
        '
        Me.lblBud5.BackColor = System.Drawing.Color.White
        Me.lblBud5.Location = New System.Drawing.Point(160, 204)
        Me.lblBud5.Name = "lblBud5"
        Me.lblBud5.Size = New System.Drawing.Size(71, 22)
        Me.lblBud5.TabIndex = 66
        Me.lblBud5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBud6
        '
        Me.lblBud6.BackColor = System.Drawing.Color.White
        Me.lblBud6.Location = New System.Drawing.Point(160, 232)
        Me.lblBud6.Name = "lblBud6"
        Me.lblBud6.Size = New System.Drawing.Size(71, 22)
        Me.lblBud6.TabIndex = 65
        Me.lblBud6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBud7
        '
        Me.lblBud7.BackColor = System.Drawing.Color.White
        Me.lblBud7.Location = New System.Drawing.Point(160, 260)
        Me.lblBud7.Name = "lblBud7"
        Me.lblBud7.Size = New System.Drawing.Size(71, 22)
        Me.lblBud7.TabIndex = 64
        Me.lblBud7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBud0
        '
        Me.lblBud0.BackColor = System.Drawing.Color.White
        Me.lblBud0.Location = New System.Drawing.Point(160, 122)
        Me.lblBud0.Name = "lblBud0"
        Me.lblBud0.Size = New System.Drawing.Size(71, 22)
        Me.lblBud0.TabIndex = 63
        Me.lblBud0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(30, 265)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(62, 13)
        Me.Label36.TabIndex = 62
        Me.Label36.Text = "Other Costs"
        '
        'txtDetails7
        '
        Me.txtDetails7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails7.Location = New System.Drawing.Point(349, 260)
        Me.txtDetails7.Name = "txtDetails7"
        Me.txtDetails7.Size = New System.Drawing.Size(451, 22)
        Me.txtDetails7.TabIndex = 61
        '
        'txtDetails6
        '
        Me.txtDetails6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails6.Location = New System.Drawing.Point(349, 232)
        Me.txtDetails6.Name = "txtDetails6"
        Me.txtDetails6.Size = New System.Drawing.Size(451, 22)
        Me.txtDetails6.TabIndex = 60
        '
        'txtDetails5
        '
        Me.txtDetails5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails5.Location = New System.Drawing.Point(349, 204)
        Me.txtDetails5.Name = "txtDetails5"
        Me.txtDetails5.Size = New System.Drawing.Size(451, 22)
        Me.txtDetails5.TabIndex = 59
        '
        'txtDetails4
        '
        Me.txtDetails4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails4.Location = New System.Drawing.Point(349, 176)
        Me.txtDetails4.Name = "txtDetails4"
        Me.txtDetails4.Size = New System.Drawing.Size(451, 22)
        Me.txtDetails4.TabIndex = 58
        '
        'txtDetails2
        '
        Me.txtDetails2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails2.Location = New System.Drawing.Point(349, 148)
        Me.txtDetails2.Name = "txtDetails2"
        Me.txtDetails2.Size = New System.Drawing.Size(451, 22)
        Me.txtDetails2.TabIndex = 57
        '
        'txtDetails0
        '
        Me.txtDetails0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails0.Location = New System.Drawing.Point(349, 122)
        Me.txtDetails0.Name = "txtDetails0"
        Me.txtDetails0.Size = New System.Drawing.Size(451, 22)
        Me.txtDetails0.TabIndex = 56
        '
        'txtCosts7
        '
        Me.txtCosts7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCosts7.Location = New System.Drawing.Point(245, 260)
        Me.txtCosts7.Name = "txtCosts7"
        Me.txtCosts7.Size = New System.Drawing.Size(81, 22)
        Me.txtCosts7.TabIndex = 55
        Me.txtCosts7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCosts6
        '
        Me.txtCosts6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCosts6.Location = New System.Drawing.Point(245, 232)
        Me.txtCosts6.Name = "txtCosts6"
        Me.txtCosts6.Size = New System.Drawing.Size(81, 22)
        Me.txtCosts6.TabIndex = 54
        Me.txtCosts6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCosts5
        '
        Me.txtCosts5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCosts5.Location = New System.Drawing.Point(245, 204)
        Me.txtCosts5.Name = "txtCosts5"
        Me.txtCosts5.Size = New System.Drawing.Size(81, 22)
        Me.txtCosts5.TabIndex = 53
        Me.txtCosts5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCosts4
        '
        Me.txtCosts4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCosts4.Location = New System.Drawing.Point(245, 176)
        Me.txtCosts4.Name = "txtCosts4"
        Me.txtCosts4.Size = New System.Drawing.Size(81, 22)
        Me.txtCosts4.TabIndex = 52
        Me.txtCosts4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCosts2
        '
        Me.txtCosts2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCosts2.Location = New System.Drawing.Point(245, 148)
        Me.txtCosts2.Name = "txtCosts2"
        Me.txtCosts2.Size = New System.Drawing.Size(81, 22)
        Me.txtCosts2.TabIndex = 51
        Me.txtCosts2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCosts0
        '
        Me.txtCosts0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCosts0.Location = New System.Drawing.Point(245, 122)
        Me.txtCosts0.Name = "txtCosts0"
        Me.txtCosts0.Size = New System.Drawing.Size(81, 22)
        Me.txtCosts0.TabIndex = 49
        Me.txtCosts0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(30, 309)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(46, 15)
        Me.Label33.TabIndex = 42
        Me.Label33.Text = "Totals"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(30, 181)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 13)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "Materials Costs"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(30, 209)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(66, 13)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "Travel Costs"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(30, 153)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(83, 13)
        Me.Label30.TabIndex = 29
        Me.Label30.Text = "Staffing Support"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(30, 237)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(92, 13)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "Capital Equipment"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(30, 127)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(101, 13)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "Administration Costs"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(346, 103)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 13)
        Me.Label27.TabIndex = 26
        Me.Label27.Text = "Details"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(243, 103)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 13)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "Cost"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(160, 103)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Budget"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(30, 68)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(215, 15)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "a)  Costs related to MOE funding"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(30, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(380, 16)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Non-Course-specific expenditure (i.e.Overhead Costs)"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Red
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(349, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(405, 30)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Please remember that all amounts are GST Exclusive"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel8)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(839, 650)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Budgets"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.Controls.Add(Me.optDeduct1)
        Me.Panel8.Controls.Add(Me.optDeduct0)
        Me.Panel8.Controls.Add(Me.grdBud2)
        Me.Panel8.Controls.Add(Me.cmdPrintBudgets)
        Me.Panel8.Controls.Add(Me.Label41)
        Me.Panel8.Controls.Add(Me.Label37)
        Me.Panel8.Controls.Add(Me.Label38)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.grdHold)
        Me.Panel8.Controls.Add(Me.grdBudgetDetails)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(839, 650)
        Me.Panel8.TabIndex = 1
        '
        'optDeduct1
        '
        Me.optDeduct1.AutoSize = True
        Me.optDeduct1.Location = New System.Drawing.Point(565, 73)
        Me.optDeduct1.Name = "optDeduct1"
        Me.optDeduct1.Size = New System.Drawing.Size(258, 17)
        Me.optDeduct1.TabIndex = 87
        Me.optDeduct1.TabStop = True
        Me.optDeduct1.Text = "Do NOT deduct new budgets from Contingencies"
        Me.optDeduct1.UseVisualStyleBackColor = True
        '
        'optDeduct0
        '
        Me.optDeduct0.AutoSize = True
        Me.optDeduct0.Location = New System.Drawing.Point(565, 50)
        Me.optDeduct0.Name = "optDeduct0"
        Me.optDeduct0.Size = New System.Drawing.Size(217, 17)
        Me.optDeduct0.TabIndex = 86
        Me.optDeduct0.TabStop = True
        Me.optDeduct0.Text = "Deduct new budgets from Contingencies"
        Me.optDeduct0.UseVisualStyleBackColor = True
        '
        'grdBud2
        '
        Me.grdBud2.CheckedImage = CType(resources.GetObject("grdBud2.CheckedImage"), System.Drawing.Bitmap)
        Me.grdBud2.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdBud2.Location = New System.Drawing.Point(293, 231)
        Me.grdBud2.Name = "grdBud2"
        Me.grdBud2.Size = New System.Drawing.Size(118, 56)
        Me.grdBud2.TabIndex = 85
        Me.grdBud2.UncheckedImage = CType(resources.GetObject("grdBud2.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdBud2.Visible = False
        '
        'cmdPrintBudgets
        '
        Me.cmdPrintBudgets.Location = New System.Drawing.Point(697, 119)
        Me.cmdPrintBudgets.Name = "cmdPrintBudgets"
        Me.cmdPrintBudgets.Size = New System.Drawing.Size(112, 37)
        Me.cmdPrintBudgets.TabIndex = 84
        Me.cmdPrintBudgets.Text = "Print Budget Details"
        Me.cmdPrintBudgets.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Yellow
        Me.Label41.Location = New System.Drawing.Point(13, 78)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(482, 78)
        Me.Label41.TabIndex = 83
        Me.Label41.Text = resources.GetString("Label41.Text")
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(13, 52)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(546, 13)
        Me.Label37.TabIndex = 81
        Me.Label37.Text = "Enter the component budgets for each course. These will accumulate as you add them" & _
            " to provide the total budget."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(13, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(366, 16)
        Me.Label38.TabIndex = 80
        Me.Label38.Text = "Contingency, Overheads and Course Budget Details"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Red
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(404, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(405, 30)
        Me.Label39.TabIndex = 79
        Me.Label39.Text = "Please remember that all amounts are GST Exclusive"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grdHold
        '
        Me.grdHold.CheckedImage = CType(resources.GetObject("grdHold.CheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdHold.Location = New System.Drawing.Point(137, 231)
        Me.grdHold.Name = "grdHold"
        Me.grdHold.Size = New System.Drawing.Size(118, 56)
        Me.grdHold.TabIndex = 1
        Me.grdHold.UncheckedImage = CType(resources.GetObject("grdHold.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.Visible = False
        '
        'grdBudgetDetails
        '
        Me.grdBudgetDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdBudgetDetails.CheckedImage = CType(resources.GetObject("grdBudgetDetails.CheckedImage"), System.Drawing.Bitmap)
        Me.grdBudgetDetails.Cols = 10
        Me.grdBudgetDetails.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdBudgetDetails.Location = New System.Drawing.Point(16, 167)
        Me.grdBudgetDetails.Name = "grdBudgetDetails"
        Me.grdBudgetDetails.Rows = 50
        Me.grdBudgetDetails.Size = New System.Drawing.Size(793, 440)
        Me.grdBudgetDetails.TabIndex = 0
        Me.grdBudgetDetails.UncheckedImage = CType(resources.GetObject("grdBudgetDetails.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(839, 650)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Summary"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.Controls.Add(Me.Label43)
        Me.Panel7.Controls.Add(Me.Label42)
        Me.Panel7.Controls.Add(Me.Label40)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.Button4)
        Me.Panel7.Controls.Add(Me.grdReport)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(839, 650)
        Me.Panel7.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(171, 142)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(313, 19)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Star Programme Part C : Financial Budget for"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(26, 94)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(540, 13)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "Please note that the figures shown below are NOT your ACTUAL COSTS.  They are sim" & _
            "ply the budgetted figures."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(26, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(257, 16)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Financial page of the Funding report"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(26, 61)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(352, 13)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "This screen reproduces the financial summary page of the funding Report"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(623, 118)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(81, 43)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Print report"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'grdReport
        '
        Me.grdReport.CheckedImage = CType(resources.GetObject("grdReport.CheckedImage"), System.Drawing.Bitmap)
        Me.grdReport.Cols = 5
        Me.grdReport.ExtendLastCol = True
        Me.grdReport.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdReport.Location = New System.Drawing.Point(29, 167)
        Me.grdReport.Name = "grdReport"
        Me.grdReport.Rows = 12
        Me.grdReport.ScrollBars = FlexCell.ScrollBarsEnum.None
        Me.grdReport.Size = New System.Drawing.Size(675, 286)
        Me.grdReport.TabIndex = 0
        Me.grdReport.UncheckedImage = CType(resources.GetObject("grdReport.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel9)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(839, 650)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Other"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel9.Controls.Add(Me.Label34)
        Me.Panel9.Controls.Add(Me.Label21)
        Me.Panel9.Controls.Add(Me.Label24)
        Me.Panel9.Controls.Add(Me.Label23)
        Me.Panel9.Controls.Add(Me.Label46)
        Me.Panel9.Controls.Add(Me.Label50)
        Me.Panel9.Controls.Add(Me.txtOtherIncome)
        Me.Panel9.Controls.Add(Me.Label15)
        Me.Panel9.Controls.Add(Me.txtOthercosts)
        Me.Panel9.Controls.Add(Me.txtOtherDetails)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(839, 650)
        Me.Panel9.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Red
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(366, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(405, 30)
        Me.Label34.TabIndex = 76
        Me.Label34.Text = "Please remember that all amounts are GST Exclusive"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(26, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(309, 16)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Other Income and Expenditure (Recoveries)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(55, 99)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 15)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Expenditure"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(55, 73)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 15)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "Income"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(55, 129)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(42, 13)
        Me.Label46.TabIndex = 71
        Me.Label46.Text = "Surplus"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.White
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(174, 128)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(81, 22)
        Me.Label50.TabIndex = 75
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOtherIncome
        '
        Me.txtOtherIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherIncome.Location = New System.Drawing.Point(174, 73)
        Me.txtOtherIncome.Name = "txtOtherIncome"
        Me.txtOtherIncome.Size = New System.Drawing.Size(81, 22)
        Me.txtOtherIncome.TabIndex = 19
        Me.txtOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(363, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(459, 13)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "This is non-course-related 'Other Income and Expenditure' which falls OUTSIDE of " & _
            "MOE funding"
        '
        'txtOthercosts
        '
        Me.txtOthercosts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOthercosts.Location = New System.Drawing.Point(174, 99)
        Me.txtOthercosts.Name = "txtOthercosts"
        Me.txtOthercosts.Size = New System.Drawing.Size(81, 22)
        Me.txtOthercosts.TabIndex = 50
        Me.txtOthercosts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherDetails
        '
        Me.txtOtherDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherDetails.Location = New System.Drawing.Point(366, 99)
        Me.txtOtherDetails.Name = "txtOtherDetails"
        Me.txtOtherDetails.Size = New System.Drawing.Size(405, 22)
        Me.txtOtherDetails.TabIndex = 35
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Panel10)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(839, 650)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Users"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel10.Controls.Add(Me.cmdViewpassword)
        Me.Panel10.Controls.Add(Me.Label61)
        Me.Panel10.Controls.Add(Me.lblPassword)
        Me.Panel10.Controls.Add(Me.lstUsers)
        Me.Panel10.Controls.Add(Me.GroupBox5)
        Me.Panel10.Controls.Add(Me.txtPassword)
        Me.Panel10.Controls.Add(Me.Label54)
        Me.Panel10.Controls.Add(Me.cmdDeluser)
        Me.Panel10.Controls.Add(Me.Label52)
        Me.Panel10.Controls.Add(Me.txtLogin)
        Me.Panel10.Controls.Add(Me.Label45)
        Me.Panel10.Controls.Add(Me.Label44)
        Me.Panel10.Controls.Add(Me.cmdAdduser)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(839, 650)
        Me.Panel10.TabIndex = 0
        '
        'cmdViewpassword
        '
        Me.cmdViewpassword.Location = New System.Drawing.Point(507, 132)
        Me.cmdViewpassword.Name = "cmdViewpassword"
        Me.cmdViewpassword.Size = New System.Drawing.Size(19, 19)
        Me.cmdViewpassword.TabIndex = 89
        Me.cmdViewpassword.Text = "?"
        Me.cmdViewpassword.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(271, 171)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(37, 26)
        Me.Label61.TabIndex = 87
        Me.Label61.Text = "User's" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rights"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(507, 135)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(0, 13)
        Me.lblPassword.TabIndex = 85
        Me.lblPassword.Visible = False
        '
        'lstUsers
        '
        Me.lstUsers.FormattingEnabled = True
        Me.lstUsers.Location = New System.Drawing.Point(55, 87)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.Size = New System.Drawing.Size(187, 277)
        Me.lstUsers.Sorted = True
        Me.lstUsers.TabIndex = 88
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkPasswords)
        Me.GroupBox5.Controls.Add(Me.chkViewonly)
        Me.GroupBox5.Controls.Add(Me.chkUtils)
        Me.GroupBox5.Controls.Add(Me.chkConfig)
        Me.GroupBox5.Controls.Add(Me.chkPrinting)
        Me.GroupBox5.Controls.Add(Me.chkUsers)
        Me.GroupBox5.Controls.Add(Me.chkCourses)
        Me.GroupBox5.Location = New System.Drawing.Point(351, 171)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(150, 226)
        Me.GroupBox5.TabIndex = 83
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " User rights "
        '
        'chkPasswords
        '
        Me.chkPasswords.AutoSize = True
        Me.chkPasswords.Location = New System.Drawing.Point(16, 137)
        Me.chkPasswords.Name = "chkPasswords"
        Me.chkPasswords.Size = New System.Drawing.Size(102, 17)
        Me.chkPasswords.TabIndex = 11
        Me.chkPasswords.Text = "View passwords"
        Me.chkPasswords.UseVisualStyleBackColor = True
        '
        'chkViewonly
        '
        Me.chkViewonly.AutoSize = True
        Me.chkViewonly.Location = New System.Drawing.Point(16, 179)
        Me.chkViewonly.Name = "chkViewonly"
        Me.chkViewonly.Size = New System.Drawing.Size(110, 17)
        Me.chkViewonly.TabIndex = 10
        Me.chkViewonly.Text = "Just view courses"
        Me.chkViewonly.UseVisualStyleBackColor = True
        '
        'chkUtils
        '
        Me.chkUtils.AutoSize = True
        Me.chkUtils.Location = New System.Drawing.Point(16, 114)
        Me.chkUtils.Name = "chkUtils"
        Me.chkUtils.Size = New System.Drawing.Size(97, 17)
        Me.chkUtils.TabIndex = 9
        Me.chkUtils.Text = "Access Utilities"
        Me.chkUtils.UseVisualStyleBackColor = True
        '
        'chkConfig
        '
        Me.chkConfig.AutoSize = True
        Me.chkConfig.Location = New System.Drawing.Point(16, 93)
        Me.chkConfig.Name = "chkConfig"
        Me.chkConfig.Size = New System.Drawing.Size(126, 17)
        Me.chkConfig.TabIndex = 8
        Me.chkConfig.Text = "Access Configuration"
        Me.chkConfig.UseVisualStyleBackColor = True
        '
        'chkPrinting
        '
        Me.chkPrinting.AutoSize = True
        Me.chkPrinting.Location = New System.Drawing.Point(16, 72)
        Me.chkPrinting.Name = "chkPrinting"
        Me.chkPrinting.Size = New System.Drawing.Size(71, 17)
        Me.chkPrinting.TabIndex = 7
        Me.chkPrinting.Text = "Print Lists"
        Me.chkPrinting.UseVisualStyleBackColor = True
        '
        'chkUsers
        '
        Me.chkUsers.AutoSize = True
        Me.chkUsers.Location = New System.Drawing.Point(16, 51)
        Me.chkUsers.Name = "chkUsers"
        Me.chkUsers.Size = New System.Drawing.Size(74, 17)
        Me.chkUsers.TabIndex = 6
        Me.chkUsers.Text = "Edit Users"
        Me.chkUsers.UseVisualStyleBackColor = True
        '
        'chkCourses
        '
        Me.chkCourses.AutoSize = True
        Me.chkCourses.Location = New System.Drawing.Point(16, 30)
        Me.chkCourses.Name = "chkCourses"
        Me.chkCourses.Size = New System.Drawing.Size(85, 17)
        Me.chkCourses.TabIndex = 5
        Me.chkCourses.Text = "Edit Courses"
        Me.chkCourses.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(351, 132)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtPassword.TabIndex = 5
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(271, 135)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 13)
        Me.Label54.TabIndex = 84
        Me.Label54.Text = "Password"
        '
        'cmdDeluser
        '
        Me.cmdDeluser.Location = New System.Drawing.Point(56, 451)
        Me.cmdDeluser.Name = "cmdDeluser"
        Me.cmdDeluser.Size = New System.Drawing.Size(192, 31)
        Me.cmdDeluser.TabIndex = 82
        Me.cmdDeluser.Text = "Delete the selected user"
        Me.cmdDeluser.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(26, 25)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(49, 16)
        Me.Label52.TabIndex = 81
        Me.Label52.Text = "Users"
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(351, 96)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(150, 20)
        Me.txtLogin.TabIndex = 4
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(271, 99)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 13)
        Me.Label45.TabIndex = 3
        Me.Label45.Text = "User's Login"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(52, 56)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(727, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "This utility allows you to add to or delete users from the database and to adjust " & _
            "their passwords and/or their rights to the various functions of the package."
        '
        'cmdAdduser
        '
        Me.cmdAdduser.Location = New System.Drawing.Point(56, 414)
        Me.cmdAdduser.Name = "cmdAdduser"
        Me.cmdAdduser.Size = New System.Drawing.Size(192, 31)
        Me.cmdAdduser.TabIndex = 1
        Me.cmdAdduser.Text = "Add a new user"
        Me.cmdAdduser.UseVisualStyleBackColor = True
        '
        'cpd1
        '
        Me.cpd1.C1DPageSettings = "color:True;landscape:False;margins:100,100,100,100;papersize:827,1169,QQA0ACAAMgA" & _
            "xADAAIAB4ACAAMgA5ADcAIABtAG0A"
        Me.cpd1.ColumnSpacingStr = "0.5in"
        Me.cpd1.ColumnSpacingUnit.DefaultType = True
        Me.cpd1.ColumnSpacingUnit.UnitValue = "0.5in"
        Me.cpd1.DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Inch
        Me.cpd1.DocumentName = ""
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'optEdge
        '
        Me.optEdge.AutoSize = True
        Me.optEdge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEdge.Location = New System.Drawing.Point(28, 111)
        Me.optEdge.Name = "optEdge"
        Me.optEdge.Size = New System.Drawing.Size(230, 20)
        Me.optEdge.TabIndex = 9
        Me.optEdge.TabStop = True
        Me.optEdge.Text = "WE are using MUSAC's The Edge"
        Me.optEdge.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(384, 106)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(226, 26)
        Me.Button6.TabIndex = 10
        Me.Button6.Text = "Help on linking to The Edge"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'frmStarConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(988, 676)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmStarConfig"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.picStars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.pnlVersion.ResumeLayout(False)
        Me.pnlVersion.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
