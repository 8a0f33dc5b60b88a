Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Ionic
Imports C1.C1PrintDocument
Imports C1.C1PrintDocument.Rendering
Imports FlexCell
Imports C1.Win.C1PrintPreview
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The Windows Forms designer rewrites the control declarations from here down whenever the
    ''' form is edited in the designer. Rename or retype a control there, not by hand, or the
    ''' designer can overwrite the change.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, so another form can
    ''' read or change it directly. WithEvents lets a method handle the control's events through a
    ''' Handles clause. Assigning a new instance to the field moves those handlers from the old
    ''' control to the new one.
    ''' </summary>
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RadioButton clears the other radio buttons only when they share its parent container.
    ''' Moving one of these into a different container lets two options be checked at the same time.
    ''' </summary>
    Friend WithEvents optOrderBy1 As System.Windows.Forms.RadioButton
    Friend WithEvents optOrderBy2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents optPrintFormat1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPrintFormat2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons can all start unchecked. In that case none of optInclude1 to optInclude6
    ''' reports Checked = True, and code that tests them one by one finds no match.
    ''' </summary>
    Friend WithEvents optInclude5 As System.Windows.Forms.RadioButton
    Friend WithEvents optInclude3 As System.Windows.Forms.RadioButton
    Friend WithEvents optInclude4 As System.Windows.Forms.RadioButton
    Friend WithEvents optInclude1 As System.Windows.Forms.RadioButton
    Friend WithEvents optInclude2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' ShowDialog returns DialogResult.Cancel when the user closes the dialog without choosing, and
    ''' FileName then gets no new name. The return value has to be checked before the name is used.
    ''' </summary>
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' OverwritePrompt defaults to True, so the dialog asks before an existing file is chosen. The
    ''' dialog only returns a name; it does not create or write the file.
    ''' </summary>
    Friend WithEvents sfd1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblKid As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnal As System.Windows.Forms.CheckBox
    Friend WithEvents optAnal3 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnal1 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnal2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdAnalysis As System.Windows.Forms.Button
    Friend WithEvents grdHold As FlexCell.Grid
    ''' <summary>
    ''' Value must lie between Minimum and Maximum, which are 0 and 100 unless changed. Setting 150
    ''' against a Maximum of 100 throws ArgumentOutOfRangeException, so a count has to be scaled or
    ''' Maximum set to the count. For example, 30 done of 120 gives 30 * 100 \ 120 = 25.
    ''' </summary>
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdGenerateFRF As System.Windows.Forms.Button
    ''' <summary>
    ''' Text is a String. Under Option Strict Off, using it where a number is expected converts it
    ''' implicitly: "12" becomes 12, but "" or "abc" throws InvalidCastException at run time.
    ''' </summary>
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents grdHold2 As FlexCell.Grid
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents grpProgress As System.Windows.Forms.GroupBox
    Friend WithEvents picDot As System.Windows.Forms.PictureBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Grid1 As FlexCell.Grid
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items holds Objects and shows each one through its ToString, so adding 42 displays "42".
    ''' Items.Clear empties the list and leaves SelectedIndex at -1.
    ''' </summary>
    Friend WithEvents lstFaults As System.Windows.Forms.ListBox
    Friend WithEvents grpFaults2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lstMissingunits As System.Windows.Forms.ListBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    ''' <summary>
    ''' Comparing two Text values without converting them is a string comparison, so "9" &gt; "10"
    ''' is True. Both must be converted to numbers before they are used as a numeric range.
    ''' </summary>
    Friend WithEvents txtEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents optDocLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents optDocPortrait As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Text returns plain text and Rtf returns the formatted markup. Assigning a string that is not
    ''' valid RTF to Rtf throws ArgumentException.
    ''' </summary>
    Friend WithEvents rtb2 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Changing SelectedIndex raises SelectedIndexChanged even when the change is made from code,
    ''' so any handler for it also runs during programmatic tab switches.
    ''' </summary>
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents grdData As FlexCell.Grid
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents grdTables As FlexCell.Grid
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents grdDocs As FlexCell.Grid
    Friend WithEvents cmdNone As System.Windows.Forms.Button
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cmdDeldoc As System.Windows.Forms.Button
    Friend WithEvents cmdNewdoc As System.Windows.Forms.Button
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents optStudent As System.Windows.Forms.RadioButton
    Friend WithEvents optCourse As System.Windows.Forms.RadioButton
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents TabControl5 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Under Option Strict Off, converting this box's Text to Single turns "10.5" into 10.5. It
    ''' throws InvalidCastException when the text is empty because nothing is typed or selected.
    ''' </summary>
    Friend WithEvents cmbFontsize As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Font built from a family name that is not installed does not throw; it falls back to a
    ''' default family. A mistyped name therefore changes the printed look without any error.
    ''' </summary>
    Friend WithEvents cmbFontName As System.Windows.Forms.ComboBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents optLogoright As System.Windows.Forms.RadioButton
    Friend WithEvents optLogocentre As System.Windows.Forms.RadioButton
    Friend WithEvents optLogoleft As System.Windows.Forms.RadioButton
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents rtbDoc As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This preview control's type comes from C1.Win.C1PrintPreview, while the C1DocStyle type of
    ''' the style fields comes from the C1.C1PrintDocument imports at the top.
    ''' </summary>
    Friend WithEvents C1PrintPreview1 As C1.Win.C1PrintPreview.C1PrintPreview
    ''' <summary>
    ''' Assigning a new Image does not dispose the previous one. An image loaded with Image.FromFile
    ''' keeps its file locked until that image is disposed.
    ''' </summary>
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    ''' <summary>
    ''' When the dialog is cancelled, Color keeps the value it had before ShowDialog. Only a
    ''' DialogResult.OK return means a new colour was picked.
    ''' </summary>
    Friend WithEvents cdl1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdDocprint As System.Windows.Forms.Button
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents grdStudents As FlexCell.Grid
    Friend WithEvents cmdProcPrint As System.Windows.Forms.Button
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, and reading Items(-1) throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents lstDocs As System.Windows.Forms.ListBox
    Friend WithEvents cmdAll As System.Windows.Forms.Button
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' If both stay unchecked, testing only optYes.Checked treats "nothing chosen" the same as
    ''' "No".
    ''' </summary>
    Friend WithEvents optNo As System.Windows.Forms.RadioButton
    Friend WithEvents optYes As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents OptNo1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptYes1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents optByyear As System.Windows.Forms.RadioButton
    Friend WithEvents grdCourses As FlexCell.Grid
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents optInclude6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' When SelectionMode allows several items, SelectedItems holds every chosen entry, while
    ''' SelectedItem returns only the first.
    ''' </summary>
    Friend WithEvents lstCategories As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Class-level Dim fields are Private to the form. String fields start as Nothing, which the =
    ''' operator treats as equal to "", but calling .Length or .Trim on one that was never assigned
    ''' throws NullReferenceException.
    ''' </summary>
    Dim sUser_courses1 As String
    Dim sUser_courses2 As String
    Dim sUser_courses3 As String
    Dim sUser_courses4 As String
    ''' <summary>
    ''' The &amp; operator treats a Nothing string as "", so "Name: " &amp; sHeadings gives "Name: "
    ''' even before the field is assigned.
    ''' </summary>
    Dim sHeadings As String
    ''' <summary>
    ''' Integer fields start at 0 when the form is constructed.
    ''' </summary>
    Dim iPurpose As Integer
    ''' <summary>
    ''' Boolean flags start False and keep their last value for the life of the form, so a flag set
    ''' during one action is still set at the start of the next unless it is cleared.
    ''' </summary>
    Dim bSetting As Boolean
    Dim bPrinterstarted As Boolean
    Dim sHeadertext As String
    ''' <summary>
    ''' bOrientation and iOrientation are separate fields. Nothing in this class keeps them in step,
    ''' so setting one leaves the other at its old value.
    ''' </summary>
    Dim bOrientation As Boolean
    ''' <summary>
    ''' These Single fields start at 0.0, so any size multiplied by one of them before it is
    ''' assigned comes out as 0, for example 12 * sf = 0.
    ''' </summary>
    Dim sf As Single
    Dim hf As Single
    Dim widefactor As Single
    Dim sFontnameA As String
    Dim sFontnameF As String
    ''' <summary>
    ''' New Font(name, size) throws ArgumentException when the size is not greater than zero. It
    ''' fails while sFontsize is still 0, and also when a size of 10 is scaled by a factor that is
    ''' still 0.
    ''' </summary>
    Dim sFontsize As Single
    ''' <summary>
    ''' Font and C1DocStyle fields start as Nothing. Any code that applies one of them before it has
    ''' been created gets a NullReferenceException.
    ''' </summary>
    Dim sfont1 As Font
    ''' <summary>
    ''' Font holds a GDI+ handle and implements IDisposable. Assigning a new Font to one of these
    ''' fields without disposing the old one leaves the old handle alive until the garbage collector
    ''' finalizes it.
    ''' </summary>
    Dim sfont2 As Font
    Dim sfont3 As Font
    Dim sfont4 As Font
    Dim sfont5 As Font
    Dim sfont6 As Font
    Dim sfont7 As Font
    Dim sfont8 As Font
    Dim sfont8B As Font
    Dim sfont10 As Font
    Dim sfont11 As Font
    Dim sfont12 As Font
    Dim lDocstyleA48B As C1DocStyle
    Dim lDocstyleA32B As C1DocStyle
    Dim lDocstyleA20B As C1DocStyle
    Dim lDocstyleA20R As C1DocStyle
    Dim lDocstyleA14R As C1DocStyle
    Dim lDocstyleA14B As C1DocStyle
    Dim lDocstyleA16B As C1DocStyle
    Dim lDocstyleA12R As C1DocStyle
    Dim lDocstyleA12B As C1DocStyle
    Dim lDocstyleA14BRot As C1DocStyle
    Dim lDocstyleA8R As C1DocStyle
    Dim lDocstyleA26R As C1DocStyle
    Dim lDocstyleA26B As C1DocStyle
    ''' <summary>
    ''' The F set has twelve styles against thirteen in the A set. There is no lDocstyleF12B, so
    ''' swapping A for F in a style name finds no match for lDocstyleA12B.
    ''' </summary>
    Dim lDocstyleF48B As C1DocStyle
    Dim lDocstyleF32B As C1DocStyle
    Dim lDocstyleF20B As C1DocStyle
    Dim lDocstyleF20R As C1DocStyle
    Dim lDocstyleF14R As C1DocStyle
    Dim lDocstyleF14B As C1DocStyle
    Dim lDocstyleF16B As C1DocStyle
    Dim lDocstyleF12R As C1DocStyle
    Dim lDocstyleF14BRot As C1DocStyle
    Dim lDocstyleF8R As C1DocStyle
    Dim lDocstyleF26R As C1DocStyle
    Dim lDocstyleF26B As C1DocStyle
    Dim lBlocksolid As C1DocStyle
    Dim lBlocksolid2 As C1DocStyle
    ''' <summary>
    ''' A C1DocStyle keeps whatever Font object it was given. Replacing one of these Font fields
    ''' later does not change a style already built from the earlier Font.
    ''' </summary>
    Dim sfont20TB As Font
    Dim sfont20TR As Font
    Dim sfont16TB As Font
    Dim sfont16TR As Font
    Dim lDocstyle20TB As C1DocStyle
    Dim lDocstyle20TR As C1DocStyle
    Dim lDocstyle16TB As C1DocStyle
    Dim lDocstyle16TR As C1DocStyle
    Dim sCoursehead1 As String
    Dim bInlist As Boolean
    Dim bFullreport As Boolean
    ''' <summary>
    ''' These counters and totals are form fields, not locals, so a value left from one report run
    ''' carries into the next unless it is reset first.
    ''' </summary>
    Dim iStudentsA As Integer
    Dim iStudentsB As Integer
    Dim iNetProviders As Integer
    Dim iStudents As Integer
    Dim iNetstudents As Integer
    Dim iSchoolprovided As Integer
    Dim iNonschoolprovided As Integer
    Dim iNounits As Integer
    ''' <summary>
    ''' The String fields among these counters are separate from the Integer counts. Under Option
    ''' Strict Off an Integer assigned to one converts implicitly, so 25 becomes "25", but nothing
    ''' here updates the string when the count changes.
    ''' </summary>
    Dim sNetstudents As String
    Dim sProviders As String
    Dim iPages As Integer
    Dim sschoolnumber As String
    Dim iCountA As Integer
    Dim iCountB As Integer
    ''' <summary>
    ''' These are distinct from iTotalStandards and iTotalCredits declared further down. The names
    ''' differ only in "Tot" versus "Total", and each pair holds its own value.
    ''' </summary>
    Dim iTotStandards As Integer
    Dim iTotCredits As Integer
    Dim iProvidersB As Integer
    Dim sProvidersA As String
    Dim sProvidersB As String
    Dim sStudents As String
    Dim sStudentsA As String
    Dim sStudentsB As String
    Dim iStudentswithunits As Integer
    Dim iStudentswithcreds As Integer
    Dim sStudentswithunits As String
    Dim sStudentswithcerts As String
    ''' <summary>
    ''' These three fields are Integer despite their s prefix. Under Option Strict Off a fractional
    ''' value is narrowed to Integer without an error, using banker's rounding: 2.5 becomes 2, 3.5
    ''' becomes 4 and 1234.75 becomes 1235.
    ''' </summary>
    Dim sTotalexpenditure As Integer
    Dim sSchoolexpenditure As Integer
    Dim sNonschoolexpenditure As Integer
    Dim sCoursesdone As String
    ''' <summary>
    ''' Integer arithmetic in Visual Basic is overflow-checked by default. A running sum that passes
    ''' 2,147,483,647 throws OverflowException rather than wrapping.
    ''' </summary>
    Dim iHours As Integer
    Dim iUnitcourses As Integer
    Dim iProvidersA As Integer
    Dim iNetstudentsA As Integer
    Dim iaResults As Integer
    Dim ibresults As Integer
    Dim bBegun As Boolean
    Dim bFirst As Boolean
    ''' <summary>
    ''' These are separate from iOneStandards and iOneCredits below, so assigning one pair never
    ''' changes the other.
    ''' </summary>
    Dim iStandards As Integer
    Dim iCredits As Integer
    Dim bFound1 As Boolean
    ''' <summary>
    ''' Single keeps only about seven significant digits, so 123456.78 is held as 123456.78125 and
    ''' small amounts added to a large running total can be lost.
    ''' </summary>
    Dim sTotal As Single
    ''' <summary>
    ''' In Visual Basic, Integer / Integer yields a Double: 7 / 2 is 3.5 and is narrowed when stored
    ''' here, while 7 \ 2 is 3.
    ''' </summary>
    Dim iunitspercourse As Integer
    Dim iAllcourses As Integer
    Dim sDomain As String
    Dim iFaults As Integer
    Dim iAssessments As Integer
    Dim iOneStandards As Integer
    Dim iOneCredits As Integer
    Dim iNumwithcredits As Integer
    Dim iNumunitspassed As Integer
    Dim iPasses As Integer
    Dim iNumunitstaken As Integer
    Dim sPage As String
    Dim iTotalStandards As Integer
    Dim iTotalCredits As Integer
    Dim iTotalStudents As Integer
    Dim iCerts As Integer
    Dim iNumcertstaken As Integer
    Dim iNumcertspassed As Integer
    Dim iNumwithcerts As Integer
    Dim iCertcourses As Integer
    Dim iNetstudentsB As Integer
    Dim cTot1 As Single
    Dim cTot2 As Single
    Dim iMissingResults As Integer
    Dim iMissingOutcomes As Integer
    Dim sClicked As String
    Dim sSchoolemail As String
    Dim sProvider As String
    ''' <summary>
    ''' The ...rec fields and iDocrow are 64-bit Long. Under Option Strict Off, assigning one of
    ''' them to an Integer narrows it implicitly, and the conversion fails at run time rather than
    ''' at compile time when the value is outside the Integer range.
    ''' </summary>
    Dim lUDListrec As Long
    Dim bLoading As Boolean
    Dim bTotals As Boolean
    Dim iRowno As Integer
    Dim bSort As Boolean
    Dim sExportfilename As String
    Dim iFexport As Integer
    Dim bListstarted As Boolean
    Dim sCurrentkid As String
    Dim bFoot As Boolean
    Dim iDocrow As Long
    Dim lDocrec As Long
    ''' <summary>
    ''' Both start at 0, so a Size built from them before assignment is 0 by 0, and New Bitmap(0, 0)
    ''' throws ArgumentException.
    ''' </summary>
    Dim iLogoheight As Integer
    Dim iLogowidth As Integer
    ''' <summary>
    ''' iLogopos, iType and iWho stay 0 until set. A Select Case on one of them before assignment
    ''' therefore runs its Case 0 branch, or Case Else if there is no Case 0.
    ''' </summary>
    Dim iLogopos As Integer
    Dim iType As Integer
    Dim sDatain As String
    Dim bDocstarted As Boolean
    Dim sDocument As String
    Dim iWho As Integer
    Dim iOrientation As Integer
    ''' <summary>
    ''' bDisplayingdoc and bDisplayinglogo are independent. Nothing in this class prevents both
    ''' being True at once.
    ''' </summary>
    Dim bDisplayingdoc As Boolean
    Dim bDisplayinglogo As Boolean
    Dim lCourserec As Long
    Dim lStudentrec As Long
End Class
