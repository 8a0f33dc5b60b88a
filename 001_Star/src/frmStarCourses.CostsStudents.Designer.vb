Partial Class frmStarCourses
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents txtDetails7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails0 As System.Windows.Forms.TextBox
    Friend WithEvents txtCosts7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCosts6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCosts5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCosts4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCosts2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCosts0 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtCosts3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCosts1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCosts8 As System.Windows.Forms.TextBox
    Friend WithEvents lblBudget As System.Windows.Forms.Label
    Friend WithEvents lblBudbit3 As System.Windows.Forms.Label
    Friend WithEvents lblBudbit1 As System.Windows.Forms.Label
    Friend WithEvents lblBudbit2 As System.Windows.Forms.Label
    Friend WithEvents lblBudbit4 As System.Windows.Forms.Label
    Friend WithEvents lblBudbit5 As System.Windows.Forms.Label
    Friend WithEvents lblBudbit6 As System.Windows.Forms.Label
    Friend WithEvents lblBudbit7 As System.Windows.Forms.Label
    Friend WithEvents lblBudbit0 As System.Windows.Forms.Label
    Friend WithEvents cmdViewstudents As System.Windows.Forms.Button
    Friend WithEvents lblKidcount As System.Windows.Forms.Label
    Friend WithEvents cmdStandards As System.Windows.Forms.Button
    Friend WithEvents lblStudents2 As System.Windows.Forms.Label
    Friend WithEvents cmdAddcourse As System.Windows.Forms.Button
    Friend WithEvents cmdDuplicate As System.Windows.Forms.Button
    Friend WithEvents lblCancelled As System.Windows.Forms.Label
    Friend WithEvents grdStudents As FlexCell.Grid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblStudents0 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdReturn As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents cmdHideDates As System.Windows.Forms.Button
    Friend WithEvents cmdHideDetails As System.Windows.Forms.Button
    Friend WithEvents cmdPrintGrid As System.Windows.Forms.Button
    Friend WithEvents cmdUpdateResults As System.Windows.Forms.Button
    Friend WithEvents cmdAttach1 As System.Windows.Forms.Button
    Friend WithEvents cmdAttach0 As System.Windows.Forms.Button
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
#End Region

End Class
