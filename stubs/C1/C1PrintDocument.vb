' Stand-in for the ComponentOne print document (namespace C1.C1PrintDocument). Nothing is laid out or
' drawn: every rendered item is recorded as text, page by page (Pages: one String per page; Text: all pages).
' ExportToPDF(file, ...) writes that plain text to the file (no PDF); Print writes it to a text file in the
' temporary folder named after DocumentName. Positions and heights are taken as inches on an A4 page.
Imports System.IO

Namespace Global.C1.C1PrintDocument

    Public Enum AlignHorzEnum
        Left
        Center
        Right
    End Enum
    Public Enum AlignVertEnum
        Top
        Center
        Bottom
    End Enum
    Public Enum ImageAlignHorzEnum
        Left
    End Enum
    Public Enum ImageAlignVertEnum
        Top
    End Enum
    Public Enum UnitTypeEnum
        Twips = 0
        Inch = 3
        Centimeter = 4
    End Enum

    Public Class NewPageStartedEventArgs : Inherits EventArgs
    End Class

    Public Class C1PrintDocument
        Inherits System.ComponentModel.Component

        Public Event NewPageStarted(ByVal sender As C1PrintDocument, ByVal e As NewPageStartedEventArgs)
        Friend Event Changed()      ' EndDoc / KillDoc: previews of this document show it again

        Private Class Page
            Public Header, Footer As String, Lines As New List(Of String), Used As Double
        End Class
        Private ReadOnly pgs As New List(Of Page)
        Private inline, starting As Boolean

        Public ReadOnly Property PageSettings As New PageSettingsDef
        Public Property C1DPageSettings As String
        Public Property ColumnSpacingStr As String
        Public ReadOnly Property ColumnSpacingUnit As New UnitDef
        Public Property DefaultUnit As UnitTypeEnum
        Public Property DocumentName As String = ""
        Public ReadOnly Property PageHeader As New PageHeaderFooter
        Public ReadOnly Property PageFooter As New PageHeaderFooter

        ''' <summary>Room left for block flow on the current page, in inches.</summary>
        Public ReadOnly Property AvailableBlockFlowHeight As Double
            Get
                With PageSettings
                    Return If(.Landscape, 8.27, 11.69) - (.Margins.Top + .Margins.Bottom) / 100 - PageHeader.Height - PageFooter.Height - If(pgs.Count = 0, 0, Cur.Used)
                End With
            End Get
        End Property

        ''' <summary>The recorded pages: header, each rendered item on its own line(s), footer.</summary>
        Public ReadOnly Property Pages As List(Of String)
            Get
                Dim res As New List(Of String)
                For i = 0 To pgs.Count - 1
                    Dim l As New List(Of String)
                    If pgs(i).Header <> "" Then l.Add(Tags(pgs(i).Header, i))
                    l.AddRange(pgs(i).Lines)
                    If pgs(i).Footer <> "" Then l.Add(Tags(pgs(i).Footer, i))
                    res.Add(Join(l.ToArray, vbCrLf))
                Next
                Return res
            End Get
        End Property

        ''' <summary>All recorded pages, each under a "----- Page n of m -----" line.</summary>
        Public ReadOnly Property Text As String
            Get
                Dim p = Pages, sb As New System.Text.StringBuilder
                For i = 0 To p.Count - 1
                    sb.Append("----- Page " & (i + 1) & " of " & p.Count & " -----" & vbCrLf & p(i) & vbCrLf)
                Next
                Return sb.ToString
            End Get
        End Property

        Private ReadOnly Property Cur As Page
            Get
                Return pgs(pgs.Count - 1)
            End Get
        End Property

        Private Function Tags(ByVal s As String, ByVal i As Integer) As String
            Return Replace(Replace(s, "[@@PageNo@@]", CStr(i + 1)), "[@@PageCount@@]", CStr(pgs.Count))
        End Function

        Public Sub StartDoc()
            pgs.Clear()
            NewPage()
        End Sub

        ' The page's heading comes from the NewPageStarted handler, which renders into this document.
        Public Sub NewPage()
            pgs.Add(New Page With {.Header = PageHeader.RenderText.Text, .Footer = PageFooter.RenderText.Text})
            inline = False : starting = True
            Try
                RaiseEvent NewPageStarted(Me, New NewPageStartedEventArgs)
            Finally
                starting = False
            End Try
        End Sub

        Public Sub EndDoc()
            RaiseEvent Changed()
        End Sub

        Public Sub KillDoc()
            pgs.Clear()
            RaiseEvent Changed()
        End Sub

        ''' <summary>
        ''' showDialog has no effect and nothing reaches a printer, unlike ComponentOne, whose Print
        ''' sends the document to the printer.
        ''' </summary>
        Public Sub Print(ByVal showDialog As Boolean)
            File.WriteAllText(Path.Combine(Path.GetTempPath(), If(DocumentName = "", "C1PrintDocument", DocumentName) & ".txt"), Text)
        End Sub

        ''' <summary>
        ''' arg2 and arg3 are ignored in this stub, and the file holds the same text as Text,
        ''' whereas ComponentOne writes a real PDF file here.
        ''' </summary>
        Public Sub ExportToPDF(ByVal fileName As String, ByVal arg2 As Boolean, Optional ByVal arg3 As Boolean = False)
            File.WriteAllText(fileName, Text)
        End Sub

        ' A block that no longer fits the page goes to a new one (estimated heights), as the flow does.
        Private Sub Flow(ByVal line As String, ByVal height As Double)
            If pgs.Count = 0 Then NewPage()
            If Not starting AndAlso Cur.Used > 0 AndAlso height > AvailableBlockFlowHeight Then NewPage()
            Cur.Lines.Add(line)
            Cur.Used += height
        End Sub

        Private Sub Direct(ByVal text As String)
            If pgs.Count = 0 Then NewPage()
            Cur.Lines.AddRange(Split(Replace(Replace("" & text, vbCrLf, vbCr), vbLf, vbCr), vbCr))
            inline = False
        End Sub

        Private Sub AddText(ByVal text As String, ByVal style As C1DocStyle, ByVal inl As Boolean)
            Dim parts() As String = Split(Replace(Replace("" & text, vbCrLf, vbCr), vbLf, vbCr), vbCr)
            Dim n = parts.Length - If(parts.Length > 1 AndAlso parts(parts.Length - 1) = "", 1, 0)
            For i = 0 To n - 1
                If i = 0 AndAlso inl AndAlso inline AndAlso pgs.Count > 0 Then
                    Cur.Lines(Cur.Lines.Count - 1) &= parts(0)
                Else
                    Flow(parts(i), LineHeight(style))
                End If
            Next
            inline = inl
        End Sub

        Private Shared Function LineHeight(ByVal st As C1DocStyle) As Double
            If st Is Nothing OrElse st.Font Is Nothing Then Return 0.2
            Return st.Font.Size * 1.2 / If(st.Font.Unit = System.Drawing.GraphicsUnit.Pixel, 96, 72)
        End Function

        Public Sub RenderBlockText(ByVal text As String)
            AddText(text, Nothing, False)
        End Sub
        Public Sub RenderBlockText(ByVal text As String, ByVal style As C1DocStyle)
            AddText(text, style, False)
        End Sub
        Public Sub RenderInlineText(ByVal text As String)
            AddText(text, Nothing, True)
        End Sub

        ' Each row becomes one line of its cells' texts.
        Public Sub RenderBlock(ByVal obj As RenderTable)
            ' Column widths, cell styles and alignment are not applied here; ComponentOne lays the
            ' table out as a grid of cells on the page.
            Dim st = If(obj.Body.StyleTableCell.Font Is Nothing, obj.StyleTableCell, obj.Body.StyleTableCell)
            For Each r In obj.Body.Rows
                Dim cells As New List(Of String)
                For c = 0 To Math.Max(obj.Columns.Count, r.Cells.Count) - 1
                    cells.Add(If(c < r.Cells.Count, Replace(Replace("" & r.Cells(c).RenderText.Text, vbLf, " "), vbCr, " "), ""))
                Next
                Dim h = LCase(Trim("" & r.HeightStr))
                Flow(Join(cells.ToArray, " | "), Math.Max(LineHeight(st), Val(h) / If(h.EndsWith("cm"), 2.54, If(h.EndsWith("mm"), 25.4, 1))))
            Next
            inline = False
        End Sub

        ''' <summary>
        ''' The position, size and style are ignored, and the text joins the current page's lines
        ''' without the page-break check that block text gets; ComponentOne draws direct text at the
        ''' given point on the page.
        ''' </summary>
        Public Sub RenderDirectText(ByVal x As Double, ByVal y As Double, ByVal text As String, ByVal width As Double, ByVal height As Double, ByVal style As C1DocStyle)
            Direct(text)
        End Sub
        Public Sub RenderDirectLine(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal style As C1DocStyle)
            Direct(String.Format("[line {0},{1} - {2},{3}]", x1, y1, x2, y2))
        End Sub
        Public Sub RenderDirectRectangle(ByVal left As Double, ByVal top As Double, ByVal right As Double, ByVal bottom As Double, ByVal style As C1DocStyle)
            Direct(String.Format("[rectangle {0},{1} - {2},{3}]", left, top, right, bottom))
        End Sub
        Public Sub RenderDirectImage(ByVal x As Double, ByVal y As Double, ByVal image As System.Drawing.Image, ByVal width As Double, ByVal height As Double, ByVal style As C1DocStyle)
            Direct(String.Format("[image {0} x {1} at {2},{3}]", width, height, x, y))
        End Sub
    End Class

    ' The framework's PageSettings throws under Mono when no printer is installed; margins in 1/100 inch.
    Public Class PageSettingsDef
        Public Property Landscape As Boolean
        Public ReadOnly Property Margins As New System.Drawing.Printing.Margins
    End Class

    Public Class UnitDef
        Public Property DefaultType As Boolean
        Public Property UnitValue As String
    End Class

    Public Class DocumentElementWithRO
        Public ReadOnly Property RenderText As New RenderText
        Public ReadOnly Property Style As New C1DocStyle
    End Class

    Public Class PageHeaderFooter : Inherits DocumentElementWithRO
        Public Property Height As Double
    End Class

    Public Class RenderText
        Public Property Text As String
        Public ReadOnly Property Style As New C1DocStyle
    End Class

    Public Class RenderTable
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Public ReadOnly Property Body As New TableBand
        Public ReadOnly Property Columns As New TableColumnCollection
        Public ReadOnly Property StyleTableCell As New C1DocStyle
        Public Sub Dispose()
        End Sub
    End Class

    Public Class TableBand
        Public ReadOnly Property Rows As New TableRowCollection
        Public ReadOnly Property StyleTableCell As New C1DocStyle
        ' A cell beyond the rows and columns so far adds them.
        Public Function Cell(ByVal row As Integer, ByVal col As Integer) As TableCell
            If Rows.Count <= row Then Rows.AddSome(row + 1 - Rows.Count)
            Dim cs = Rows(row).Cells
            While cs.Count <= col
                cs.Add(New TableCell)
            End While
            Return cs(col)
        End Function
    End Class

    Public Class TableCell : Inherits DocumentElementWithRO
        Public ReadOnly Property StyleTableCell As New C1DocStyle
    End Class

    Public Class TableColumnCollection : Inherits List(Of TableColumn)
        Public Sub AddSome(ByVal count As Integer)
            For i = 1 To count
                Add(New TableColumn)
            Next
        End Sub
    End Class
    Public Class TableColumn
        Public Property WidthStr As String
    End Class

    Public Class TableRowCollection : Inherits List(Of TableRow)
        Public Sub AddSome(ByVal count As Integer)
            For i = 1 To count
                Add(New TableRow)
            Next
        End Sub
    End Class
    Public Class TableRow
        Public Property HeightStr As String
        Friend ReadOnly Cells As New List(Of TableCell)
    End Class

    Public Class RenderImage
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Public ReadOnly Property Style As New C1DocStyle
    End Class

    Public Class C1DocStyle
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Friend Sub New()
        End Sub
        Public Property Font As System.Drawing.Font
        Public Property BackColor As System.Drawing.Color
        Public Property WordWrap As Boolean
        Public Property TextAngle As Single
        Public Property TextAlignHorz As AlignHorzEnum
        Public Property TextAlignVert As AlignVertEnum
        Public ReadOnly Property ShapeLine As New LineDef
        Public ReadOnly Property ImageAlign As New ImageAlignDef
    End Class
    Public Class LineDef
        Public Property WidthPt As Single
    End Class
    Public Class ImageAlignDef
        Public Property StretchHorz As Boolean
        Public Property StretchVert As Boolean
        Public Property AlignHorz As ImageAlignHorzEnum
        Public Property AlignVert As ImageAlignVertEnum
    End Class
End Namespace
