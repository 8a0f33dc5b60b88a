Partial Class frmStarUtilities
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStarUtilities))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.cmdCompact = New System.Windows.Forms.Button
        Me.picStars = New System.Windows.Forms.PictureBox
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.cmdExcludeds = New System.Windows.Forms.Button
        Me.cmdNZQA = New System.Windows.Forms.Button
        Me.cmdSendDB = New System.Windows.Forms.Button
        Me.cmdEOY = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.gbox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdRollover = New System.Windows.Forms.Button
        Me.chkUpdatestandards = New System.Windows.Forms.CheckBox
        Me.optRemoveall = New System.Windows.Forms.RadioButton
        Me.optDeletestandards = New System.Windows.Forms.RadioButton
        Me.optRetainall = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdPrint4IT = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtSchoolprovider = New System.Windows.Forms.TextBox
        Me.txtSchoolemail = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblStep3 = New System.Windows.Forms.Label
        Me.lblStep2 = New System.Windows.Forms.Label
        Me.lblStep1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkKamar = New System.Windows.Forms.CheckBox
        Me.chkDatabase = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkIgnore = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.pgb1 = New System.Windows.Forms.ProgressBar
        Me.Label21 = New System.Windows.Forms.Label
        Me.lstExclusions = New System.Windows.Forms.ListBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.grpDone = New System.Windows.Forms.GroupBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.lstStandards = New System.Windows.Forms.ListBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.grdCheck = New FlexCell.Grid
        Me.cmdCheck = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkYears = New System.Windows.Forms.CheckBox
        Me.lblWho = New System.Windows.Forms.Label
        Me.lstChanges = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.optChanges = New System.Windows.Forms.RadioButton
        Me.cmdData = New System.Windows.Forms.Button
        Me.cmdStandards = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmdCompactRepair = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.lblCopying = New System.Windows.Forms.Label
        Me.cmdCopybtoa = New System.Windows.Forms.Button
        Me.cmdCopyatob = New System.Windows.Forms.Button
        Me.lblSize2 = New System.Windows.Forms.Label
        Me.lblDT2 = New System.Windows.Forms.Label
        Me.lblFile2 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.lblSize1 = New System.Windows.Forms.Label
        Me.lblDT1 = New System.Windows.Forms.Label
        Me.lblFile1 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.fbd1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.picStars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpDone.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Black
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackgroundImage = CType(resources.GetObject("SplitContainer1.Panel1.BackgroundImage"), System.Drawing.Image)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdCopy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdCompact)
        Me.SplitContainer1.Panel1.Controls.Add(Me.picStars)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdUpdate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdExcludeds)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdNZQA)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdSendDB)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdEOY)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Black
        Me.SplitContainer1.Panel2.BackgroundImage = CType(resources.GetObject("SplitContainer1.Panel2.BackgroundImage"), System.Drawing.Image)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(934, 658)
        Me.SplitContainer1.SplitterDistance = 137
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 0
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(12, 381)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(115, 53)
        Me.cmdCopy.TabIndex = 20
        Me.cmdCopy.Text = "Copy your database"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'cmdCompact
        '
        Me.cmdCompact.Location = New System.Drawing.Point(12, 322)
        Me.cmdCompact.Name = "cmdCompact"
        Me.cmdCompact.Size = New System.Drawing.Size(115, 53)
        Me.cmdCompact.TabIndex = 19
        Me.cmdCompact.Text = "Compact and repair database"
        Me.cmdCompact.UseVisualStyleBackColor = True
        '
        'picStars
        '
        Me.picStars.Image = CType(resources.GetObject("picStars.Image"), System.Drawing.Image)
        Me.picStars.Location = New System.Drawing.Point(37, 450)
        Me.picStars.Name = "picStars"
        Me.picStars.Size = New System.Drawing.Size(58, 36)
        Me.picStars.TabIndex = 18
        Me.picStars.TabStop = False
        Me.picStars.Visible = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(12, 263)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(115, 53)
        Me.cmdUpdate.TabIndex = 4
        Me.cmdUpdate.Text = "Update Data from MUSAC"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'cmdExcludeds
        '
        Me.cmdExcludeds.Location = New System.Drawing.Point(12, 204)
        Me.cmdExcludeds.Name = "cmdExcludeds"
        Me.cmdExcludeds.Size = New System.Drawing.Size(115, 53)
        Me.cmdExcludeds.TabIndex = 3
        Me.cmdExcludeds.Text = "Check for Excluded Standards"
        Me.cmdExcludeds.UseVisualStyleBackColor = True
        '
        'cmdNZQA
        '
        Me.cmdNZQA.Location = New System.Drawing.Point(12, 145)
        Me.cmdNZQA.Name = "cmdNZQA"
        Me.cmdNZQA.Size = New System.Drawing.Size(115, 53)
        Me.cmdNZQA.TabIndex = 2
        Me.cmdNZQA.Text = "Import NZQA standards"
        Me.cmdNZQA.UseVisualStyleBackColor = True
        '
        'cmdSendDB
        '
        Me.cmdSendDB.Location = New System.Drawing.Point(12, 86)
        Me.cmdSendDB.Name = "cmdSendDB"
        Me.cmdSendDB.Size = New System.Drawing.Size(115, 53)
        Me.cmdSendDB.TabIndex = 1
        Me.cmdSendDB.Text = "Send your database"
        Me.cmdSendDB.UseVisualStyleBackColor = True
        '
        'cmdEOY
        '
        Me.cmdEOY.Location = New System.Drawing.Point(12, 27)
        Me.cmdEOY.Name = "cmdEOY"
        Me.cmdEOY.Size = New System.Drawing.Size(115, 53)
        Me.cmdEOY.TabIndex = 0
        Me.cmdEOY.Text = "End-of-Year Rollover"
        Me.cmdEOY.UseVisualStyleBackColor = True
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
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(796, 658)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = CType(resources.GetObject("TabPage1.BackgroundImage"), System.Drawing.Image)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(788, 632)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Blank"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(788, 632)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "EOY"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightYellow
        Me.Panel2.Controls.Add(Me.gbox1)
        Me.Panel2.Controls.Add(Me.cmdRollover)
        Me.Panel2.Controls.Add(Me.chkUpdatestandards)
        Me.Panel2.Controls.Add(Me.optRemoveall)
        Me.Panel2.Controls.Add(Me.optDeletestandards)
        Me.Panel2.Controls.Add(Me.optRetainall)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 626)
        Me.Panel2.TabIndex = 1
        '
        'gbox1
        '
        Me.gbox1.BackColor = System.Drawing.Color.PeachPuff
        Me.gbox1.Controls.Add(Me.Label6)
        Me.gbox1.Controls.Add(Me.Label7)
        Me.gbox1.Location = New System.Drawing.Point(403, 248)
        Me.gbox1.Name = "gbox1"
        Me.gbox1.Size = New System.Drawing.Size(340, 118)
        Me.gbox1.TabIndex = 12
        Me.gbox1.TabStop = False
        Me.gbox1.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Red
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(86, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 31)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "WARNING!!"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(310, 42)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "This process has already been done at least once." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You MAY repeat it b" & _
            "ut any work done " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "since it was last performed will be lost"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdRollover
        '
        Me.cmdRollover.Location = New System.Drawing.Point(25, 372)
        Me.cmdRollover.Name = "cmdRollover"
        Me.cmdRollover.Size = New System.Drawing.Size(189, 27)
        Me.cmdRollover.TabIndex = 11
        Me.cmdRollover.Text = "Proceed"
        Me.cmdRollover.UseVisualStyleBackColor = True
        '
        'chkUpdatestandards
        '
        Me.chkUpdatestandards.AutoSize = True
        Me.chkUpdatestandards.Checked = True
        Me.chkUpdatestandards.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdatestandards.Location = New System.Drawing.Point(25, 335)
        Me.chkUpdatestandards.Name = "chkUpdatestandards"
        Me.chkUpdatestandards.Size = New System.Drawing.Size(223, 17)
        Me.chkUpdatestandards.TabIndex = 10
        Me.chkUpdatestandards.Text = "UPDATE ALL standards to latest versions"
        Me.chkUpdatestandards.UseVisualStyleBackColor = True
        '
        'optRemoveall
        '
        Me.optRemoveall.AutoSize = True
        Me.optRemoveall.Location = New System.Drawing.Point(25, 302)
        Me.optRemoveall.Name = "optRemoveall"
        Me.optRemoveall.Size = New System.Drawing.Size(270, 17)
        Me.optRemoveall.TabIndex = 9
        Me.optRemoveall.Text = "REMOVE ALL courses and ALL attached standards"
        Me.optRemoveall.UseVisualStyleBackColor = True
        '
        'optDeletestandards
        '
        Me.optDeletestandards.AutoSize = True
        Me.optDeletestandards.Location = New System.Drawing.Point(25, 279)
        Me.optDeletestandards.Name = "optDeletestandards"
        Me.optDeletestandards.Size = New System.Drawing.Size(295, 17)
        Me.optDeletestandards.TabIndex = 8
        Me.optDeletestandards.Text = "RETAIN ALL courses BUT REMOVE attached standards"
        Me.optDeletestandards.UseVisualStyleBackColor = True
        '
        'optRetainall
        '
        Me.optRetainall.AutoSize = True
        Me.optRetainall.Checked = True
        Me.optRetainall.Location = New System.Drawing.Point(25, 256)
        Me.optRetainall.Name = "optRetainall"
        Me.optRetainall.Size = New System.Drawing.Size(264, 17)
        Me.optRetainall.TabIndex = 7
        Me.optRetainall.TabStop = True
        Me.optRetainall.Text = "RETAIN ALL courses and ALL attached standards"
        Me.optRetainall.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(679, 28)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Remember that standard versions may change from year to year. All version MAY be " & _
            "updated to the latest versions found." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can always change a " & _
            "version manually during a year."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(629, 14)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "If courses ARE retained then their dates will be automatically altered to match t" & _
            "he closest dates in the new year."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(668, 42)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(692, 28)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "End-of-Year Rollover"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(788, 632)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "SendDB"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightYellow
        Me.Panel1.Controls.Add(Me.cmdPrint4IT)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtMessage)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblStep3)
        Me.Panel1.Controls.Add(Me.lblStep2)
        Me.Panel1.Controls.Add(Me.lblStep1)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.chkKamar)
        Me.Panel1.Controls.Add(Me.chkDatabase)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(788, 632)
        Me.Panel1.TabIndex = 0
        '
        'cmdPrint4IT
        '
        Me.cmdPrint4IT.BackColor = System.Drawing.Color.GreenYellow
        Me.cmdPrint4IT.Location = New System.Drawing.Point(643, 402)
        Me.cmdPrint4IT.Name = "cmdPrint4IT"
        Me.cmdPrint4IT.Size = New System.Drawing.Size(126, 76)
        Me.cmdPrint4IT.TabIndex = 19
        Me.cmdPrint4IT.Text = "Print" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Instructions " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for IT person"
        Me.cmdPrint4IT.UseVisualStyleBackColor = False
        Me.cmdPrint4IT.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(23, 172)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(166, 56)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Message to accompany your " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "file(s). Provide any details " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "concerning the reason for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sending the copy of the file."
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(211, 170)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(475, 65)
        Me.txtMessage.TabIndex = 17
        Me.txtMessage.Text = "Please type your message here"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSchoolprovider)
        Me.GroupBox1.Controls.Add(Me.txtSchoolemail)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 241)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(660, 141)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Email details"
        '
        'txtSchoolprovider
        '
        Me.txtSchoolprovider.Location = New System.Drawing.Point(318, 74)
        Me.txtSchoolprovider.Name = "txtSchoolprovider"
        Me.txtSchoolprovider.Size = New System.Drawing.Size(306, 20)
        Me.txtSchoolprovider.TabIndex = 13
        '
        'txtSchoolemail
        '
        Me.txtSchoolemail.Location = New System.Drawing.Point(318, 41)
        Me.txtSchoolemail.Name = "txtSchoolemail"
        Me.txtSchoolemail.Size = New System.Drawing.Size(306, 20)
        Me.txtSchoolemail.TabIndex = 12
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(288, 14)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "To be able to send an email you must first specify :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(261, 14)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "The email address from which you are sending"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 66)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(270, 56)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Your Internet Service Provider's server 'address'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is NOT an e" & _
            "mail address, but will appear as" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e.g. 'smtp.inspire.net.nz'." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ple" & _
            "ase consult your IT person for assistance."
        '
        'lblStep3
        '
        Me.lblStep3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep3.Location = New System.Drawing.Point(545, 464)
        Me.lblStep3.Name = "lblStep3"
        Me.lblStep3.Size = New System.Drawing.Size(159, 19)
        Me.lblStep3.TabIndex = 15
        Me.lblStep3.Text = "In progress"
        '
        'lblStep2
        '
        Me.lblStep2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep2.Location = New System.Drawing.Point(545, 432)
        Me.lblStep2.Name = "lblStep2"
        Me.lblStep2.Size = New System.Drawing.Size(159, 19)
        Me.lblStep2.TabIndex = 14
        Me.lblStep2.Text = "In progress"
        '
        'lblStep1
        '
        Me.lblStep1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep1.Location = New System.Drawing.Point(545, 400)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.Size = New System.Drawing.Size(159, 19)
        Me.lblStep1.TabIndex = 13
        Me.lblStep1.Text = "In progress"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(304, 432)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(202, 14)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Compress the copy prior to sending"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(302, 464)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(159, 14)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Email the file(s) to Selbetor"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(235, 432)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 14)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Step 2"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(235, 464)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 14)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Step 3"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(304, 400)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(171, 14)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Make a copy of your database"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(235, 400)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 14)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Step 1"
        '
        'chkKamar
        '
        Me.chkKamar.AutoSize = True
        Me.chkKamar.Location = New System.Drawing.Point(211, 142)
        Me.chkKamar.Name = "chkKamar"
        Me.chkKamar.Size = New System.Drawing.Size(166, 17)
        Me.chkKamar.TabIndex = 6
        Me.chkKamar.Text = "Include your 'selbetor.csv' file"
        Me.chkKamar.UseVisualStyleBackColor = True
        '
        'chkDatabase
        '
        Me.chkDatabase.AutoSize = True
        Me.chkDatabase.Checked = True
        Me.chkDatabase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDatabase.Location = New System.Drawing.Point(26, 142)
        Me.chkDatabase.Name = "chkDatabase"
        Me.chkDatabase.Size = New System.Drawing.Size(167, 17)
        Me.chkDatabase.TabIndex = 5
        Me.chkDatabase.Text = "Include your current database"
        Me.chkDatabase.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(23, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(582, 70)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(23, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(238, 16)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Sending your database to Selbetor"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(67, 401)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 76)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Proceed "
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(788, 632)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "NZQA"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightYellow
        Me.Panel3.Controls.Add(Me.chkIgnore)
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Controls.Add(Me.pgb1)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.lstExclusions)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.grpDone)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.lstStandards)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(788, 632)
        Me.Panel3.TabIndex = 0
        '
        'chkIgnore
        '
        Me.chkIgnore.AutoSize = True
        Me.chkIgnore.Location = New System.Drawing.Point(580, 128)
        Me.chkIgnore.Name = "chkIgnore"
        Me.chkIgnore.Size = New System.Drawing.Size(173, 17)
        Me.chkIgnore.TabIndex = 24
        Me.chkIgnore.Text = "Ignore exclusions - include ALL"
        Me.chkIgnore.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gold
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Location = New System.Drawing.Point(640, 428)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(564, 288)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(20, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(441, 16)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Checking the Selbetor Software website for a new version of the standards"
        '
        'pgb1
        '
        Me.pgb1.BackColor = System.Drawing.Color.PaleGreen
        Me.pgb1.Location = New System.Drawing.Point(79, 316)
        Me.pgb1.Margin = New System.Windows.Forms.Padding(8)
        Me.pgb1.Maximum = 60
        Me.pgb1.Name = "pgb1"
        Me.pgb1.Size = New System.Drawing.Size(367, 31)
        Me.pgb1.Step = 1
        Me.pgb1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgb1.TabIndex = 22
        Me.pgb1.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(492, 160)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(261, 28)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "Standards belonging to the following domains " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "are excluded from Star c" & _
            "ourses."
        '
        'lstExclusions
        '
        Me.lstExclusions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstExclusions.FormattingEnabled = True
        Me.lstExclusions.Location = New System.Drawing.Point(495, 204)
        Me.lstExclusions.Name = "lstExclusions"
        Me.lstExclusions.Size = New System.Drawing.Size(276, 394)
        Me.lstExclusions.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(492, 123)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 28)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Excluded " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Domains"
        '
        'grpDone
        '
        Me.grpDone.BackColor = System.Drawing.Color.Gold
        Me.grpDone.Controls.Add(Me.Label52)
        Me.grpDone.Location = New System.Drawing.Point(79, 242)
        Me.grpDone.Name = "grpDone"
        Me.grpDone.Size = New System.Drawing.Size(367, 52)
        Me.grpDone.TabIndex = 18
        Me.grpDone.TabStop = False
        Me.grpDone.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(18, 11)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(328, 32)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "The current file of standards has already been imported" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             ... " & _
            "but you can do it again if you insist!"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LawnGreen
        Me.Button5.Location = New System.Drawing.Point(35, 160)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 40)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "Import the standards"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.LightSalmon
        Me.Label37.Location = New System.Drawing.Point(140, 161)
        Me.Label37.Margin = New System.Windows.Forms.Padding(6)
        Me.Label37.Name = "Label37"
        Me.Label37.Padding = New System.Windows.Forms.Padding(6)
        Me.Label37.Size = New System.Drawing.Size(279, 38)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "Please note :  During this process only every hundredth" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "standard will be l" & _
            "isted. They ARE all being imported."
        '
        'lstStandards
        '
        Me.lstStandards.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstStandards.FormattingEnabled = True
        Me.lstStandards.Location = New System.Drawing.Point(35, 206)
        Me.lstStandards.Name = "lstStandards"
        Me.lstStandards.Size = New System.Drawing.Size(454, 394)
        Me.lstStandards.TabIndex = 15
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(32, 123)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(145, 14)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "The file 'standards.txt'"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(32, 98)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(530, 14)
        Me.Label35.TabIndex = 13
        Me.Label35.Text = "Please ensure that the file 'standards.txt' from NZQA has been copied into your " & _
            "\star directory."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(32, 59)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(545, 28)
        Me.Label34.TabIndex = 12
        Me.Label34.Text = "The latest file of standards ('standards'txt') is regularly obtained from NZQA." & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This process will extract the latest versions of units standards from that fil" & _
            "e into your FI database. "
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(32, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(278, 14)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "Import the latest unit standards from NZQA"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(788, 632)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Excludeds"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightYellow
        Me.Panel4.Controls.Add(Me.grdCheck)
        Me.Panel4.Controls.Add(Me.cmdCheck)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(788, 632)
        Me.Panel4.TabIndex = 1
        '
        'grdCheck
        '
        Me.grdCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdCheck.CheckedImage = CType(resources.GetObject("grdCheck.CheckedImage"), System.Drawing.Bitmap)
        Me.grdCheck.ExtendLastCol = True
        Me.grdCheck.Location = New System.Drawing.Point(27, 149)
        Me.grdCheck.Name = "grdCheck"
        Me.grdCheck.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdCheck.Size = New System.Drawing.Size(693, 444)
        Me.grdCheck.TabIndex = 16
        Me.grdCheck.UncheckedImage = CType(resources.GetObject("grdCheck.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmdCheck
        '
        Me.cmdCheck.Location = New System.Drawing.Point(27, 95)
        Me.cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.Size = New System.Drawing.Size(205, 35)
        Me.cmdCheck.TabIndex = 15
        Me.cmdCheck.Text = "Begin the check"
        Me.cmdCheck.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(24, 55)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(592, 28)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "This utility runs a check for courses having standards from excluded domains.  Whi" & _
            "le it should be impossible" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to attach illegal standards one school, " & _
            "once, managed to do so."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(24, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(331, 14)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "Check Courses for Standards from Excluded Domains"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(788, 632)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Update"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightYellow
        Me.Panel5.Controls.Add(Me.GroupBox4)
        Me.Panel5.Controls.Add(Me.lblWho)
        Me.Panel5.Controls.Add(Me.lstChanges)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.cmdData)
        Me.Panel5.Controls.Add(Me.cmdStandards)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(788, 632)
        Me.Panel5.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.PaleGreen
        Me.GroupBox4.Controls.Add(Me.chkYears)
        Me.GroupBox4.Location = New System.Drawing.Point(459, 151)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(218, 46)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Results for Year "
        Me.GroupBox4.Visible = False
        '
        'chkYears
        '
        Me.chkYears.AutoSize = True
        Me.chkYears.Location = New System.Drawing.Point(23, 17)
        Me.chkYears.Name = "chkYears"
        Me.chkYears.Size = New System.Drawing.Size(170, 17)
        Me.chkYears.TabIndex = 0
        Me.chkYears.Text = "Update results for just this year"
        Me.chkYears.UseVisualStyleBackColor = True
        '
        'lblWho
        '
        Me.lblWho.BackColor = System.Drawing.Color.LightGreen
        Me.lblWho.Location = New System.Drawing.Point(251, 218)
        Me.lblWho.Name = "lblWho"
        Me.lblWho.Size = New System.Drawing.Size(207, 23)
        Me.lblWho.TabIndex = 25
        Me.lblWho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstChanges
        '
        Me.lstChanges.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstChanges.FormattingEnabled = True
        Me.lstChanges.Location = New System.Drawing.Point(22, 266)
        Me.lstChanges.Name = "lstChanges"
        Me.lstChanges.Size = New System.Drawing.Size(689, 329)
        Me.lstChanges.TabIndex = 24
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.PaleGreen
        Me.GroupBox2.Controls.Add(Me.optAll)
        Me.GroupBox2.Controls.Add(Me.optChanges)
        Me.GroupBox2.Location = New System.Drawing.Point(41, 148)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(372, 49)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reporting"
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Checked = True
        Me.optAll.Location = New System.Drawing.Point(22, 19)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(182, 17)
        Me.optAll.TabIndex = 21
        Me.optAll.TabStop = True
        Me.optAll.Text = "Report ALL checks and changes"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'optChanges
        '
        Me.optChanges.AutoSize = True
        Me.optChanges.Location = New System.Drawing.Point(224, 19)
        Me.optChanges.Name = "optChanges"
        Me.optChanges.Size = New System.Drawing.Size(133, 17)
        Me.optChanges.TabIndex = 22
        Me.optChanges.Text = "Report ONLY changes"
        Me.optChanges.UseVisualStyleBackColor = True
        '
        'cmdData
        '
        Me.cmdData.Location = New System.Drawing.Point(480, 213)
        Me.cmdData.Name = "cmdData"
        Me.cmdData.Size = New System.Drawing.Size(134, 31)
        Me.cmdData.TabIndex = 20
        Me.cmdData.Text = "Proceed"
        Me.cmdData.UseVisualStyleBackColor = True
        '
        'cmdStandards
        '
        Me.cmdStandards.Location = New System.Drawing.Point(89, 213)
        Me.cmdStandards.Name = "cmdStandards"
        Me.cmdStandards.Size = New System.Drawing.Size(134, 31)
        Me.cmdStandards.TabIndex = 19
        Me.cmdStandards.Text = "Proceed"
        Me.cmdStandards.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(393, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(318, 56)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "This process will revisit the MUSAC database to reimport " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the basic details" & _
            " for each student. Existing data will be " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "replaced by the latest information " & _
            "from the MUSAC " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "database."
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(393, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(238, 14)
        Me.Label27.TabIndex = 17
        Me.Label27.Text = "Update students' details from MUSAC"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(19, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(337, 70)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = resources.GetString("Label24.Text")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(19, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(245, 14)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "Update standards' results from MUSAC"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(788, 632)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Compact"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightYellow
        Me.Panel6.Controls.Add(Me.Label48)
        Me.Panel6.Controls.Add(Me.Label47)
        Me.Panel6.Controls.Add(Me.Label46)
        Me.Panel6.Controls.Add(Me.Label45)
        Me.Panel6.Controls.Add(Me.Label44)
        Me.Panel6.Controls.Add(Me.Label43)
        Me.Panel6.Controls.Add(Me.Label42)
        Me.Panel6.Controls.Add(Me.Label41)
        Me.Panel6.Controls.Add(Me.Label40)
        Me.Panel6.Controls.Add(Me.Label39)
        Me.Panel6.Controls.Add(Me.Label38)
        Me.Panel6.Controls.Add(Me.Label32)
        Me.Panel6.Controls.Add(Me.Label31)
        Me.Panel6.Controls.Add(Me.cmdCompactRepair)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(788, 632)
        Me.Panel6.TabIndex = 0
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Crimson
        Me.Label48.Location = New System.Drawing.Point(380, 260)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(125, 14)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "Process terminated"
        Me.Label48.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Green
        Me.Label47.Location = New System.Drawing.Point(380, 142)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(72, 14)
        Me.Label47.TabIndex = 30
        Me.Label47.Text = "Succeeded"
        Me.Label47.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(380, 208)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(72, 14)
        Me.Label46.TabIndex = 29
        Me.Label46.Text = "Succeeded"
        Me.Label46.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(380, 186)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 14)
        Me.Label45.TabIndex = 28
        Me.Label45.Text = "Succeeded"
        Me.Label45.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(453, 208)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(163, 14)
        Me.Label44.TabIndex = 27
        Me.Label44.Text = "Database size after process :"
        Me.Label44.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(453, 142)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(177, 14)
        Me.Label43.TabIndex = 26
        Me.Label43.Text = "Database size prior to process :"
        Me.Label43.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Green
        Me.Label42.Location = New System.Drawing.Point(380, 164)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(72, 14)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "Succeeded"
        Me.Label42.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(636, 142)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(26, 14)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "size"
        Me.Label41.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(636, 208)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(26, 14)
        Me.Label40.TabIndex = 23
        Me.Label40.Text = "size"
        Me.Label40.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(59, 208)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(262, 14)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "4.  And the copy renamed back to the original" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(59, 186)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(300, 14)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "3.  If successfull your original database will be deleted"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(59, 164)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(251, 14)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "2.  Attempt to compact and repair the copy"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(59, 142)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(190, 14)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = "1.  Make a copy of your database"
        '
        'cmdCompactRepair
        '
        Me.cmdCompactRepair.Location = New System.Drawing.Point(79, 250)
        Me.cmdCompactRepair.Name = "cmdCompactRepair"
        Me.cmdCompactRepair.Size = New System.Drawing.Size(205, 35)
        Me.cmdCompactRepair.TabIndex = 18
        Me.cmdCompactRepair.Text = "Begin the process"
        Me.cmdCompactRepair.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(24, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(466, 56)
        Me.Label29.TabIndex = 17
        Me.Label29.Text = resources.GetString("Label29.Text")
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(24, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(249, 14)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Compact and repair your Star database"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Panel7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(788, 632)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Copy"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightYellow
        Me.Panel7.Controls.Add(Me.lblCopying)
        Me.Panel7.Controls.Add(Me.cmdCopybtoa)
        Me.Panel7.Controls.Add(Me.cmdCopyatob)
        Me.Panel7.Controls.Add(Me.lblSize2)
        Me.Panel7.Controls.Add(Me.lblDT2)
        Me.Panel7.Controls.Add(Me.lblFile2)
        Me.Panel7.Controls.Add(Me.Label61)
        Me.Panel7.Controls.Add(Me.lblSize1)
        Me.Panel7.Controls.Add(Me.lblDT1)
        Me.Panel7.Controls.Add(Me.lblFile1)
        Me.Panel7.Controls.Add(Me.Label55)
        Me.Panel7.Controls.Add(Me.Button2)
        Me.Panel7.Controls.Add(Me.Label54)
        Me.Panel7.Controls.Add(Me.Label53)
        Me.Panel7.Controls.Add(Me.Label51)
        Me.Panel7.Controls.Add(Me.Label49)
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(788, 632)
        Me.Panel7.TabIndex = 0
        '
        'lblCopying
        '
        Me.lblCopying.AutoSize = True
        Me.lblCopying.BackColor = System.Drawing.Color.PaleGreen
        Me.lblCopying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopying.Location = New System.Drawing.Point(302, 348)
        Me.lblCopying.Margin = New System.Windows.Forms.Padding(3)
        Me.lblCopying.Name = "lblCopying"
        Me.lblCopying.Padding = New System.Windows.Forms.Padding(3)
        Me.lblCopying.Size = New System.Drawing.Size(103, 22)
        Me.lblCopying.TabIndex = 34
        Me.lblCopying.Text = "    Copying    "
        Me.lblCopying.Visible = False
        '
        'cmdCopybtoa
        '
        Me.cmdCopybtoa.Location = New System.Drawing.Point(315, 270)
        Me.cmdCopybtoa.Name = "cmdCopybtoa"
        Me.cmdCopybtoa.Size = New System.Drawing.Size(70, 62)
        Me.cmdCopybtoa.TabIndex = 33
        Me.cmdCopybtoa.Text = "Copy from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " There" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<-" & _
            "-- to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Here"
        Me.cmdCopybtoa.UseVisualStyleBackColor = True
        '
        'cmdCopyatob
        '
        Me.cmdCopyatob.Location = New System.Drawing.Point(315, 202)
        Me.cmdCopyatob.Name = "cmdCopyatob"
        Me.cmdCopyatob.Size = New System.Drawing.Size(70, 62)
        Me.cmdCopyatob.TabIndex = 32
        Me.cmdCopyatob.Text = "Copy from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Here" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  " & _
            "to  --->" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " There"
        Me.cmdCopyatob.UseVisualStyleBackColor = True
        '
        'lblSize2
        '
        Me.lblSize2.AutoSize = True
        Me.lblSize2.Location = New System.Drawing.Point(436, 310)
        Me.lblSize2.Name = "lblSize2"
        Me.lblSize2.Size = New System.Drawing.Size(33, 13)
        Me.lblSize2.TabIndex = 31
        Me.lblSize2.Text = "Size :"
        '
        'lblDT2
        '
        Me.lblDT2.AutoSize = True
        Me.lblDT2.Location = New System.Drawing.Point(436, 281)
        Me.lblDT2.Name = "lblDT2"
        Me.lblDT2.Size = New System.Drawing.Size(83, 13)
        Me.lblDT2.TabIndex = 30
        Me.lblDT2.Text = "Date and Time :"
        '
        'lblFile2
        '
        Me.lblFile2.AutoSize = True
        Me.lblFile2.Location = New System.Drawing.Point(436, 251)
        Me.lblFile2.Name = "lblFile2"
        Me.lblFile2.Size = New System.Drawing.Size(29, 13)
        Me.lblFile2.TabIndex = 29
        Me.lblFile2.Text = "File :"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(436, 219)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(49, 16)
        Me.Label61.TabIndex = 28
        Me.Label61.Text = "There"
        '
        'lblSize1
        '
        Me.lblSize1.AutoSize = True
        Me.lblSize1.Location = New System.Drawing.Point(24, 310)
        Me.lblSize1.Name = "lblSize1"
        Me.lblSize1.Size = New System.Drawing.Size(33, 13)
        Me.lblSize1.TabIndex = 27
        Me.lblSize1.Text = "Size :"
        '
        'lblDT1
        '
        Me.lblDT1.AutoSize = True
        Me.lblDT1.Location = New System.Drawing.Point(24, 281)
        Me.lblDT1.Name = "lblDT1"
        Me.lblDT1.Size = New System.Drawing.Size(83, 13)
        Me.lblDT1.TabIndex = 26
        Me.lblDT1.Text = "Date and Time :"
        '
        'lblFile1
        '
        Me.lblFile1.AutoSize = True
        Me.lblFile1.Location = New System.Drawing.Point(24, 251)
        Me.lblFile1.Name = "lblFile1"
        Me.lblFile1.Size = New System.Drawing.Size(29, 13)
        Me.lblFile1.TabIndex = 25
        Me.lblFile1.Text = "File :"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(24, 219)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(42, 16)
        Me.Label55.TabIndex = 24
        Me.Label55.Text = "Here"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(439, 155)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(206, 26)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Change 'other' location"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.White
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(439, 113)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(211, 18)
        Me.Label54.TabIndex = 22
        Me.Label54.Text = "Click here to select 'other' location"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(436, 83)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(130, 16)
        Me.Label53.TabIndex = 21
        Me.Label53.Text = "The other location."
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.PaleGreen
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(24, 83)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(361, 98)
        Me.Label51.TabIndex = 20
        Me.Label51.Text = resources.GetString("Label51.Text")
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(24, 55)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(616, 14)
        Me.Label49.TabIndex = 19
        Me.Label49.Text = "This process will transfer a copy of your current database between its home direc" & _
            "tory and another destination."
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(24, 24)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(160, 14)
        Me.Label50.TabIndex = 18
        Me.Label50.Text = "Copy your Star database"
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'Timer3
        '
        Me.Timer3.Interval = 2000
        '
        'Timer4
        '
        Me.Timer4.Interval = 2000
        '
        'Timer5
        '
        Me.Timer5.Interval = 2000
        '
        'Timer6
        '
        Me.Timer6.Interval = 300
        '
        'frmStarUtilities
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 658)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmStarUtilities"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.picStars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.gbox1.ResumeLayout(False)
        Me.gbox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpDone.ResumeLayout(False)
        Me.grpDone.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
