Partial Class frmStarConfig
    Inherits System.Windows.Forms.Form

    Friend WithEvents grdBudgetDetails As FlexCell.Grid
    Friend WithEvents grdHold As FlexCell.Grid
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintBudgets As System.Windows.Forms.Button
    Friend WithEvents lblTotalbudget As System.Windows.Forms.Label
    Friend WithEvents cmdOther As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents grdBud2 As FlexCell.Grid
    Friend WithEvents optDeduct1 As System.Windows.Forms.RadioButton
    Friend WithEvents optDeduct0 As System.Windows.Forms.RadioButton
    Friend WithEvents cpd1 As C1.C1PrintDocument.C1PrintDocument
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents grdReport As FlexCell.Grid
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cmdUsers As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents cmdDeluser As System.Windows.Forms.Button
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label

    Friend WithEvents cmdAdduser As System.Windows.Forms.Button

    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkViewonly As System.Windows.Forms.CheckBox
    Friend WithEvents chkUtils As System.Windows.Forms.CheckBox
    Friend WithEvents chkConfig As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinting As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsers As System.Windows.Forms.CheckBox
    Friend WithEvents chkCourses As System.Windows.Forms.CheckBox
    Friend WithEvents lstUsers As System.Windows.Forms.ListBox
    Friend WithEvents chkPasswords As System.Windows.Forms.CheckBox
    Friend WithEvents cmdViewpassword As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbAutocheck As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents cmdVersioncheck As System.Windows.Forms.Button
    Friend WithEvents pnlVersion As System.Windows.Forms.Panel
    Friend WithEvents cmdSkip As System.Windows.Forms.Button
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents lblNewStandards As System.Windows.Forms.Label
    Friend WithEvents lblNewStar As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFade As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAllocate As System.Windows.Forms.CheckBox
End Class
