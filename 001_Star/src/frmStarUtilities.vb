' Designer-side part of a Windows Forms utilities window. It declares the form's controls, a few
' private state fields and the disposal logic for the designer's component container. The
' constructor builds the control tree through InitializeComponent. Controls are declared
' WithEvents so that event handlers can bind to them through Handles clauses, and the timers,
' grid, buttons and dialogs all live on this one form instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStarUtilities
    Inherits System.Windows.Forms.Form

    Private sSize, sExclusions As String
    ''' <summary>
    ''' This is a .NET custom numeric format string: "0" forces one integer digit and "00" forces
    ''' two decimals, with no thousands grouping. For example, 1234.5 formats as "1234.50" and 0.456
    ''' rounds to "0.46".
    ''' </summary>
    Private style1 As String = "####0.00"
    Private sDest, sFilename As String
    Private bSetting As Boolean

    ''' <summary>
    ''' InitializeComponent must run before any member touches a control field, because until then
    ''' every WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Form is still disposed when disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone. The components container stays Nothing when the designer never needed
            ' one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new instance to a WithEvents field detaches handlers from the old control and
    ''' reattaches them to the new one automatically.
    ''' </summary>
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Value of a ProgressBar must stay between Minimum and Maximum, otherwise setting it
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents pgb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents grdCheck As FlexCell.Grid
    Friend WithEvents cmdCheck As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lstChanges As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive, so checking one clears
    ''' the others in that container.
    ''' </summary>
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents optChanges As System.Windows.Forms.RadioButton
    Friend WithEvents cmdData As System.Windows.Forms.Button
    Friend WithEvents cmdStandards As System.Windows.Forms.Button
    Friend WithEvents lblWho As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmdCompact As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmdCompactRepair As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update controls
    ''' directly but also block the form while they run.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' The chosen path is read from SelectedPath only after ShowDialog returns DialogResult.OK. On
    ''' Cancel, SelectedPath keeps its previous value.
    ''' </summary>
    Friend WithEvents fbd1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblSize1 As System.Windows.Forms.Label
    Friend WithEvents lblDT1 As System.Windows.Forms.Label
    Friend WithEvents lblFile1 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents lblSize2 As System.Windows.Forms.Label
    Friend WithEvents lblDT2 As System.Windows.Forms.Label
    Friend WithEvents lblFile2 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents cmdCopybtoa As System.Windows.Forms.Button
    Friend WithEvents cmdCopyatob As System.Windows.Forms.Button
    Friend WithEvents lblCopying As System.Windows.Forms.Label
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents chkIgnore As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkYears As System.Windows.Forms.CheckBox

End Class
