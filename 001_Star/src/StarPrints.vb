Public Module StarPrints

    ''' <summary>
    ''' Renders one table row. sColumns holds "|"-ended specs of an alignment (&lt; ^ &gt;) and a
    ''' width in inches; sRow the "|"-ended cell texts. sHeight is the row height in inches (0 for
    ''' the text's own height) and sFont "T" sets Times New Roman, as the T styles of setup_printer.
    ''' </summary>
    Public Sub rendertable(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal sColumns As String, ByVal sRow As String, ByVal sSize As Single, ByVal bBold As Boolean, ByVal lColour As Color, ByVal sHeight As Single, ByVal sFont As String)
        Dim sCols() As String = Split(sColumns, "|")
        Dim sCells() As String = Split(sRow, "|")
        Dim i As Integer
        Dim tbl As New C1.C1PrintDocument.RenderTable(cpd)

        tbl.Columns.AddSome(UBound(sCols))
        tbl.Body.Rows.AddSome(1)
        tbl.Body.StyleTableCell.Font = New Font(If(sFont = "T", "Times New Roman", "Tahoma"), sSize, If(bBold, FontStyle.Bold, FontStyle.Regular))
        tbl.StyleTableCell.BackColor = lColour
        If sHeight > 0 Then tbl.Body.Rows(0).HeightStr = Str(sHeight).Trim & "in"
        For i = 0 To UBound(sCols) - 1
            tbl.Columns(i).WidthStr = Str(Val(Mid(sCols(i), 2))).Trim & "in"
            tbl.Body.Cell(0, i).StyleTableCell.TextAlignHorz = Choose(InStr("<^>", Left(sCols(i), 1)) + 1, C1.C1PrintDocument.AlignHorzEnum.Left, C1.C1PrintDocument.AlignHorzEnum.Left, C1.C1PrintDocument.AlignHorzEnum.Center, C1.C1PrintDocument.AlignHorzEnum.Right)
            If i <= UBound(sCells) Then tbl.Body.Cell(0, i).RenderText.Text = sCells(i)
        Next i
        cpd.RenderBlock(tbl)
    End Sub

End Module

''' <summary>
''' Prints plain text on the default printer, word-wrapped within the margins and paged.
''' </summary>
Public Class textprint
    Inherits System.Drawing.Printing.PrintDocument

    Private sText As String
    Private iPos As Integer
    Private fFont As New Font("Courier New", 10)

    Public Sub New(ByVal sTextin As String)
        sText = sTextin
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(e)
        iPos = 0
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim iChars, iLines As Integer
        Dim sf As New StringFormat(StringFormatFlags.LineLimit)
        Dim sRest As String = Mid(sText, iPos + 1)
        ' Drawn in points: the margins, in hundredths of an inch, times 0.72.
        Dim rArea As New RectangleF(e.MarginBounds.Left * 0.72F, e.MarginBounds.Top * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)

        MyBase.OnPrintPage(e)
        e.Graphics.PageUnit = GraphicsUnit.Point
        e.Graphics.MeasureString(sRest, fFont, rArea.Size, sf, iChars, iLines)
        e.Graphics.DrawString(sRest, fFont, Brushes.Black, rArea, sf)
        iPos = iPos + iChars
        e.HasMorePages = iChars > 0 And iPos < Len(sText)
    End Sub

End Class
