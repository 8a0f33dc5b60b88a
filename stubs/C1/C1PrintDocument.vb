Namespace Global.C1.C1PrintDocument

  Public Enum AlignHorzEnum          ' used: Left, Center, Right
    Left
    Center
    Right
  End Enum
  Public Enum AlignVertEnum          ' used: Top, Center, Bottom
    Top
    Center
    Bottom
  End Enum
  Public Enum ImageAlignHorzEnum     ' used: Left
    Left
  End Enum
  Public Enum ImageAlignVertEnum     ' used: Top
    Top
  End Enum
  Public Enum UnitTypeEnum           ' used by name: Twips, Inch, Centimeter; also the raw value 3
    Twips = 0
    Inch = 3                         ' guess: frmStarCourses.3 sets DefaultUnit = 3 and then draws in inch-like numbers
    Centimeter = 4
  End Enum

  Public Class NewPageStartedEventArgs : Inherits EventArgs
  End Class

  Public Class C1PrintDocument
    Inherits System.ComponentModel.Component

    Public Event NewPageStarted(ByVal sender As C1PrintDocument, ByVal e As NewPageStartedEventArgs)

    Public ReadOnly Property PageSettings As System.Drawing.Printing.PageSettings   ' .Landscape, .Margins.Left/Right/Top/Bottom set
      Get
        Return Nothing
      End Get
    End Property
    Public Property C1DPageSettings As String           ' designer only
    Public Property ColumnSpacingStr As String          ' designer only
    Public ReadOnly Property ColumnSpacingUnit As UnitDef   ' designer only (.DefaultType, .UnitValue)
      Get
        Return Nothing
      End Get
    End Property
    Public Property DefaultUnit As UnitTypeEnum
    Public Property DocumentName As String              ' designer only
    Public ReadOnly Property PageHeader As PageHeaderFooter
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property PageFooter As PageHeaderFooter
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property AvailableBlockFlowHeight As Double

    Public Sub StartDoc() : End Sub
    Public Sub EndDoc() : End Sub
    Public Sub KillDoc() : End Sub
    Public Sub NewPage() : End Sub
    Public Sub Print(ByVal showDialog As Boolean) : End Sub                 ' always called with False
    Public Sub ExportToPDF(ByVal fileName As String, ByVal arg2 As Boolean, Optional ByVal arg3 As Boolean = False) : End Sub
    Public Sub RenderBlock(ByVal obj As RenderTable) : End Sub             ' only RenderTable is ever passed
    Public Sub RenderBlockText(ByVal text As String) : End Sub
    Public Sub RenderBlockText(ByVal text As String, ByVal style As C1DocStyle) : End Sub
    Public Sub RenderInlineText(ByVal text As String) : End Sub
    Public Sub RenderDirectText(ByVal x As Double, ByVal y As Double, ByVal text As String, ByVal width As Double, ByVal height As Double, ByVal style As C1DocStyle) : End Sub
    Public Sub RenderDirectLine(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal style As C1DocStyle) : End Sub
    Public Sub RenderDirectRectangle(ByVal left As Double, ByVal top As Double, ByVal right As Double, ByVal bottom As Double, ByVal style As C1DocStyle) : End Sub
    Public Sub RenderDirectImage(ByVal x As Double, ByVal y As Double, ByVal image As System.Drawing.Image, ByVal width As Double, ByVal height As Double, ByVal style As C1DocStyle) : End Sub
  End Class

  Public Class UnitDef               ' (*) type of C1PrintDocument.ColumnSpacingUnit
    Public Property DefaultType As Boolean
    Public Property UnitValue As String
  End Class

  Public Class DocumentElementWithRO ' used by name in CType(..., DocumentElementWithRO) x120
    Public ReadOnly Property RenderText As RenderText
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property Style As C1DocStyle      ' used only on table cells (Body.Cell(r,c).Style)
      Get
        Return Nothing
      End Get
    End Property
  End Class

  Public Class PageHeaderFooter      ' (*) type of PageHeader / PageFooter; must convert to DocumentElementWithRO
    Inherits DocumentElementWithRO
    Public Property Height As Double
  End Class

  Public Class RenderText            ' (*) type of DocumentElementWithRO.RenderText
    Public Property Text As String
    Public ReadOnly Property Style As C1DocStyle
      Get
        Return Nothing
      End Get
    End Property
  End Class

  Public Class RenderTable
    Public Sub New(ByVal doc As C1PrintDocument) : End Sub
    Public ReadOnly Property Body As TableBand
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property Columns As TableColumnCollection
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property StyleTableCell As C1DocStyle
      Get
        Return Nothing
      End Get
    End Property
    Public Sub Dispose() : End Sub
  End Class

  Public Class TableBand             ' used by name once: Dim t As TableBand = rt.Body
    Public Function Cell(ByVal row As Integer, ByVal col As Integer) As TableCell
      Return Nothing
    End Function
    Public ReadOnly Property Rows As TableRowCollection
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property StyleTableCell As C1DocStyle
      Get
        Return Nothing
      End Get
    End Property
  End Class

  Public Class TableCell             ' (*) must convert to DocumentElementWithRO
    Inherits DocumentElementWithRO
    Public ReadOnly Property StyleTableCell As C1DocStyle
      Get
        Return Nothing
      End Get
    End Property
  End Class

  Public Class TableColumnCollection ' (*)
    Public Sub AddSome(ByVal count As Integer) : End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As TableColumn
      Get
        Return Nothing
      End Get
    End Property
  End Class
  Public Class TableColumn           ' (*)
    Public Property WidthStr As String
  End Class

  Public Class TableRowCollection    ' (*)
    Public Sub AddSome(ByVal count As Integer) : End Sub
    Public ReadOnly Property Count As Integer
    Default Public ReadOnly Property Item(ByVal index As Integer) As TableRow
      Get
        Return Nothing
      End Get
    End Property
  End Class
  Public Class TableRow              ' (*)
    Public Property HeightStr As String
  End Class

  Public Class RenderImage
    Public Sub New(ByVal doc As C1PrintDocument) : End Sub
    Public ReadOnly Property Style As C1DocStyle
      Get
        Return Nothing
      End Get
    End Property
  End Class

  Public Class C1DocStyle
    Public Sub New(ByVal doc As C1PrintDocument) : End Sub
    Public Property Font As System.Drawing.Font
    Public Property BackColor As System.Drawing.Color
    Public Property WordWrap As Boolean
    Public Property TextAngle As Single
    Public Property TextAlignHorz As AlignHorzEnum
    Public Property TextAlignVert As AlignVertEnum
    Public ReadOnly Property ShapeLine As LineDef
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property ImageAlign As ImageAlignDef
      Get
        Return Nothing
      End Get
    End Property
  End Class
  Public Class LineDef               ' (*) type of C1DocStyle.ShapeLine
    Public Property WidthPt As Single
  End Class
  Public Class ImageAlignDef         ' (*) type of C1DocStyle.ImageAlign
    Public Property StretchHorz As Boolean
    Public Property StretchVert As Boolean
    Public Property AlignHorz As ImageAlignHorzEnum
    Public Property AlignVert As ImageAlignVertEnum
  End Class
End Namespace

' Imported but nothing used from them; empty namespaces only silence warning BC40056.
' (An unresolved namespace in an Imports statement is a warning, not an error, in VB.)
' Namespace Global.C1.C1PrintDocument.Style / .Rendering, C1.C1Preview, C1.Win.C1Preview,
' C1.C1Excel, C1.VisualBasic.Controls.CommandBars, JRO, SharedFunctions.Data.SQL, Ionic

Namespace Global.C1.Win.C1PrintPreview

  Public Enum ToolBarButtonActionEnum   ' all ten values are used (designer)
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

  Public Class PreviewToolBarButton
    Inherits System.Windows.Forms.ToolBarButton    ' goes into ToolBar.Buttons.AddRange(ToolBarButton())
    Public Property Action As ToolBarButtonActionEnum
  End Class

  Public Class C1PrintPreview
    Inherits System.Windows.Forms.UserControl
    Implements System.ComponentModel.ISupportInitialize   ' designer casts to ISupportInitialize
    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit : End Sub
    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit : End Sub

    Public Property C1DPageSettings As String                       ' designer only
    Public Property Document As C1.C1PrintDocument.C1PrintDocument  ' designer: = Me.cpd1
    Public ReadOnly Property NavigationBar As PreviewNavigationBar
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property Splitter As System.Windows.Forms.Splitter     ' Cursor, Visible, Width
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property StatusBar As System.Windows.Forms.StatusBar   ' Cursor, Font, TabIndex, Visible
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property ToolBar As System.Windows.Forms.ToolBar       ' Buttons.AddRange, Cursor, Font
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property PreviewPane As PreviewPaneDef
      Get
        Return Nothing
      End Get
    End Property
  End Class

  Public Class PreviewNavigationBar   ' (*) Padding is assigned a System.Drawing.Point => TabControl-like
    Inherits System.Windows.Forms.TabControl                ' Cursor, Font, Padding(Point), TabIndex, Visible, Width
    Public ReadOnly Property OutlineView As System.Windows.Forms.TreeView      ' Cursor, Font, Indent, ItemHeight, TabIndex, Visible
      Get
        Return Nothing
      End Get
    End Property
    Public ReadOnly Property ThumbnailsView As System.Windows.Forms.ListView   ' AutoArrange, Cursor, Font, TabIndex, Visible
      Get
        Return Nothing
      End Get
    End Property
  End Class

  Public Class PreviewPaneDef         ' (*) type of C1PrintPreview.PreviewPane
    Public Property ZoomPercent As Integer
  End Class
End Namespace
