<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStarMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStarMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.ChangeYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.GoToTheWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadTheLatestVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HowToInstallADownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsOfPackageChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadTheManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhereAmIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LatestChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdQuick = New System.Windows.Forms.Button()
        Me.lblKamar = New System.Windows.Forms.Label()
        Me.picStars = New System.Windows.Forms.PictureBox()
        Me.rtb2 = New System.Windows.Forms.RichTextBox()
        Me.rtb1 = New System.Windows.Forms.RichTextBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.cmdManual = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.cmdUtilities = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdConfiguration = New System.Windows.Forms.Button()
        Me.cmdCourses = New System.Windows.Forms.Button()
        Me.pnlVersion = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.cmdSkip = New System.Windows.Forms.Button()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.lblNewStandards = New System.Windows.Forms.Label()
        Me.lblNewStar = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picStars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVersion.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeYear, Me.HelpMenu, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'ChangeYear
        '
        Me.ChangeYear.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3})
        Me.ChangeYear.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.ChangeYear.Name = "ChangeYear"
        Me.ChangeYear.Size = New System.Drawing.Size(146, 20)
        Me.ChangeYear.Text = "Change to Another Year"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(57, 6)
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator8, Me.GoToTheWebsiteToolStripMenuItem, Me.DownloadTheLatestVersionToolStripMenuItem, Me.HowToInstallADownloadToolStripMenuItem, Me.DetailsOfPackageChangesToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(171, 20)
        Me.HelpMenu.Text = "Access the Selbetor Website"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(217, 6)
        '
        'GoToTheWebsiteToolStripMenuItem
        '
        Me.GoToTheWebsiteToolStripMenuItem.Name = "GoToTheWebsiteToolStripMenuItem"
        Me.GoToTheWebsiteToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.GoToTheWebsiteToolStripMenuItem.Text = "Go to the website"
        '
        'DownloadTheLatestVersionToolStripMenuItem
        '
        Me.DownloadTheLatestVersionToolStripMenuItem.Name = "DownloadTheLatestVersionToolStripMenuItem"
        Me.DownloadTheLatestVersionToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DownloadTheLatestVersionToolStripMenuItem.Text = "Download the latest version"
        '
        'HowToInstallADownloadToolStripMenuItem
        '
        Me.HowToInstallADownloadToolStripMenuItem.Name = "HowToInstallADownloadToolStripMenuItem"
        Me.HowToInstallADownloadToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.HowToInstallADownloadToolStripMenuItem.Text = "How to install a download"
        '
        'DetailsOfPackageChangesToolStripMenuItem
        '
        Me.DetailsOfPackageChangesToolStripMenuItem.Name = "DetailsOfPackageChangesToolStripMenuItem"
        Me.DetailsOfPackageChangesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DetailsOfPackageChangesToolStripMenuItem.Text = "Details of package changes"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadTheManualToolStripMenuItem, Me.AboutToolStripMenuItem, Me.WhereAmIToolStripMenuItem, Me.LatestChangesToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ReadTheManualToolStripMenuItem
        '
        Me.ReadTheManualToolStripMenuItem.Name = "ReadTheManualToolStripMenuItem"
        Me.ReadTheManualToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ReadTheManualToolStripMenuItem.Text = "Acess Training Videos"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'WhereAmIToolStripMenuItem
        '
        Me.WhereAmIToolStripMenuItem.Name = "WhereAmIToolStripMenuItem"
        Me.WhereAmIToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.WhereAmIToolStripMenuItem.Text = "Where am I?"
        '
        'LatestChangesToolStripMenuItem
        '
        Me.LatestChangesToolStripMenuItem.Name = "LatestChangesToolStripMenuItem"
        Me.LatestChangesToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.LatestChangesToolStripMenuItem.Text = "Latest Changes"
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.cmdQuick)
        Me.Panel1.Controls.Add(Me.lblKamar)
        Me.Panel1.Controls.Add(Me.picStars)
        Me.Panel1.Controls.Add(Me.rtb2)
        Me.Panel1.Controls.Add(Me.rtb1)
        Me.Panel1.Controls.Add(Me.cmdExit)
        Me.Panel1.Controls.Add(Me.picLogo)
        Me.Panel1.Controls.Add(Me.cmdManual)
        Me.Panel1.Controls.Add(Me.WebBrowser1)
        Me.Panel1.Controls.Add(Me.lblYear)
        Me.Panel1.Controls.Add(Me.cmdUtilities)
        Me.Panel1.Controls.Add(Me.cmdPrint)
        Me.Panel1.Controls.Add(Me.cmdConfiguration)
        Me.Panel1.Controls.Add(Me.cmdCourses)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 58)
        Me.Panel1.TabIndex = 9
        '
        'cmdQuick
        '
        Me.cmdQuick.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuick.Location = New System.Drawing.Point(515, 5)
        Me.cmdQuick.Name = "cmdQuick"
        Me.cmdQuick.Size = New System.Drawing.Size(95, 48)
        Me.cmdQuick.TabIndex = 18
        Me.cmdQuick.Text = "Average Creds 34.5"
        Me.cmdQuick.UseVisualStyleBackColor = True
        '
        'lblKamar
        '
        Me.lblKamar.BackColor = System.Drawing.Color.Lime
        Me.lblKamar.Location = New System.Drawing.Point(843, 5)
        Me.lblKamar.Name = "lblKamar"
        Me.lblKamar.Size = New System.Drawing.Size(76, 48)
        Me.lblKamar.TabIndex = 17
        Me.lblKamar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblKamar.Visible = False
        '
        'picStars
        '
        Me.picStars.Image = CType(resources.GetObject("picStars.Image"), System.Drawing.Image)
        Me.picStars.Location = New System.Drawing.Point(911, 15)
        Me.picStars.Name = "picStars"
        Me.picStars.Size = New System.Drawing.Size(58, 37)
        Me.picStars.TabIndex = 16
        Me.picStars.TabStop = False
        Me.picStars.Visible = False
        '
        'rtb2
        '
        Me.rtb2.Location = New System.Drawing.Point(925, 7)
        Me.rtb2.Name = "rtb2"
        Me.rtb2.Size = New System.Drawing.Size(47, 42)
        Me.rtb2.TabIndex = 15
        Me.rtb2.Text = ""
        Me.rtb2.Visible = False
        '
        'rtb1
        '
        Me.rtb1.Location = New System.Drawing.Point(887, 7)
        Me.rtb1.Name = "rtb1"
        Me.rtb1.Size = New System.Drawing.Size(47, 42)
        Me.rtb1.TabIndex = 14
        Me.rtb1.Text = ""
        Me.rtb1.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(616, 5)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(95, 48)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(911, 19)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(61, 28)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 13
        Me.picLogo.TabStop = False
        Me.picLogo.Visible = False
        '
        'cmdManual
        '
        Me.cmdManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdManual.Location = New System.Drawing.Point(414, 5)
        Me.cmdManual.Name = "cmdManual"
        Me.cmdManual.Size = New System.Drawing.Size(95, 48)
        Me.cmdManual.TabIndex = 11
        Me.cmdManual.Text = "Training Videos"
        Me.cmdManual.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(894, 15)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(31, 32)
        Me.WebBrowser1.TabIndex = 9
        Me.WebBrowser1.Visible = False
        '
        'lblYear
        '
        Me.lblYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(728, 15)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Padding = New System.Windows.Forms.Padding(6)
        Me.lblYear.Size = New System.Drawing.Size(99, 32)
        Me.lblYear.TabIndex = 7
        Me.lblYear.Text = "Year : 2012"
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdUtilities
        '
        Me.cmdUtilities.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUtilities.Location = New System.Drawing.Point(314, 5)
        Me.cmdUtilities.Name = "cmdUtilities"
        Me.cmdUtilities.Size = New System.Drawing.Size(95, 48)
        Me.cmdUtilities.TabIndex = 4
        Me.cmdUtilities.Text = "Utilities"
        Me.cmdUtilities.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(214, 5)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(95, 48)
        Me.cmdPrint.TabIndex = 3
        Me.cmdPrint.Text = "Printing facilities"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdConfiguration
        '
        Me.cmdConfiguration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfiguration.Location = New System.Drawing.Point(114, 5)
        Me.cmdConfiguration.Name = "cmdConfiguration"
        Me.cmdConfiguration.Size = New System.Drawing.Size(95, 48)
        Me.cmdConfiguration.TabIndex = 1
        Me.cmdConfiguration.Text = "Configuration"
        Me.cmdConfiguration.UseVisualStyleBackColor = True
        '
        'cmdCourses
        '
        Me.cmdCourses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCourses.Location = New System.Drawing.Point(13, 5)
        Me.cmdCourses.Name = "cmdCourses"
        Me.cmdCourses.Size = New System.Drawing.Size(95, 48)
        Me.cmdCourses.TabIndex = 0
        Me.cmdCourses.Text = "Courses"
        Me.cmdCourses.UseVisualStyleBackColor = True
        '
        'pnlVersion
        '
        Me.pnlVersion.BackColor = System.Drawing.Color.Khaki
        Me.pnlVersion.Controls.Add(Me.Label2)
        Me.pnlVersion.Controls.Add(Me.pb1)
        Me.pnlVersion.Controls.Add(Me.cmdSkip)
        Me.pnlVersion.Controls.Add(Me.cmdDownload)
        Me.pnlVersion.Controls.Add(Me.lblNewStandards)
        Me.pnlVersion.Controls.Add(Me.lblNewStar)
        Me.pnlVersion.Controls.Add(Me.Label1)
        Me.pnlVersion.Location = New System.Drawing.Point(370, 238)
        Me.pnlVersion.Name = "pnlVersion"
        Me.pnlVersion.Size = New System.Drawing.Size(336, 196)
        Me.pnlVersion.TabIndex = 11
        Me.pnlVersion.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 6
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(38, 163)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(269, 19)
        Me.pb1.TabIndex = 5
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(77, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Checking for a new version"
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'frmStarMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(984, 453)
        Me.Controls.Add(Me.pnlVersion)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmStarMain"
        Me.Text = "Star Course Management"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picStars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVersion.ResumeLayout(False)
        Me.pnlVersion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChangeYear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rtb2 As System.Windows.Forms.RichTextBox
    Friend WithEvents rtb1 As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdManual As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents cmdUtilities As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdConfiguration As System.Windows.Forms.Button
    Friend WithEvents cmdCourses As System.Windows.Forms.Button
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToTheWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadTheLatestVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HowToInstallADownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsOfPackageChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picStars As System.Windows.Forms.PictureBox
    Friend WithEvents lblKamar As System.Windows.Forms.Label
    Friend WithEvents ReadTheManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlVersion As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNewStar As System.Windows.Forms.Label
    Friend WithEvents lblNewStandards As System.Windows.Forms.Label
    Friend WithEvents cmdSkip As System.Windows.Forms.Button
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WhereAmIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LatestChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdQuick As System.Windows.Forms.Button

End Class
