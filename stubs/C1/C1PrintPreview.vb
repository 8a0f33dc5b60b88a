' Stand-in for the ComponentOne print preview control (namespace C1.Win.C1PrintPreview). It shows the
' recorded text of its Document (C1PrintDocument.Text) in a read-only text box, again after each EndDoc /
' KillDoc and when Document is set. Toolbar, navigation bar, status bar and splitter are plain controls.
Imports System.Windows.Forms

Namespace Global.C1.Win.C1PrintPreview

    Public Enum ToolBarButtonActionEnum
        None
        FilePrint
        PageSetup
        MouseZoom
        MouseZoomOut
        MouseSelect
        GoFirst
        GoPrevious
        GoNext
        GoLast
    End Enum

    Public Class PreviewToolBarButton : Inherits ToolBarButton
        ''' <summary>
        ''' Action is only stored, and clicking the button does nothing in this stub, whereas in
        ''' ComponentOne the button carries out that action.
        ''' </summary>
        Public Property Action As ToolBarButtonActionEnum
    End Class

    Public Class C1PrintPreview
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private doc As Global.C1.C1PrintDocument.C1PrintDocument
        Public Property C1DPageSettings As String
        Public ReadOnly Property PreviewPane As New PreviewPaneDef
        Public ReadOnly Property Splitter As New System.Windows.Forms.Splitter
        Public ReadOnly Property NavigationBar As New PreviewNavigationBar
        Public ReadOnly Property StatusBar As New System.Windows.Forms.StatusBar
        Public ReadOnly Property ToolBar As New System.Windows.Forms.ToolBar

        Public Sub New()
            NavigationBar.Dock = DockStyle.Left
            Splitter.Dock = DockStyle.Left
            Controls.AddRange(New Control() {PreviewPane, Splitter, NavigationBar, StatusBar, ToolBar})
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property Document As Global.C1.C1PrintDocument.C1PrintDocument
            Get
                Return doc
            End Get
            Set(ByVal value As Global.C1.C1PrintDocument.C1PrintDocument)
                If doc IsNot Nothing Then RemoveHandler doc.Changed, AddressOf ShowDocument
                doc = value
                If doc IsNot Nothing Then AddHandler doc.Changed, AddressOf ShowDocument
                ShowDocument()
            End Set
        End Property

        Private Sub ShowDocument()
            PreviewPane.Text = If(doc Is Nothing, "", doc.Text)
            StatusBar.Text = If(doc Is Nothing, "", doc.Pages.Count & " page(s)")
        End Sub
    End Class

    Public Class PreviewNavigationBar : Inherits TabControl
        Public ReadOnly Property OutlineView As New TreeView
        Public ReadOnly Property ThumbnailsView As New ListView
    End Class

    Public Class PreviewPaneDef : Inherits TextBox
        ''' <summary>
        ''' ZoomPercent is only stored and never changes the text shown, unlike ComponentOne, where
        ''' it sets the preview's zoom.
        ''' </summary>
        Public Property ZoomPercent As Integer = 100
        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            WordWrap = False
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            Dock = DockStyle.Fill
            Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9)
        End Sub
    End Class
End Namespace
