' Prints one area's section of a report into cpd1 as two stacked tables with the same five column
' widths. The first table is a single khaki heading row with the area name and the column titles.
' The second is a white body built by parsing sDetails, a list of "~"-separated records whose
' fields are split by "^". It ends with a Total row holding the two budget figures.
Partial Public Class frmStarPrints
    Inherits Form


    Private Sub printout(ByVal sDetails As String, ByVal sBudget As String, ByVal sArea As String, ByVal sBudget1 As String)
        Dim sRest As String = sDetails
        Dim iRow, iPos As Integer
        Dim sLine, sLabel As String

        ' The loop only handles text that comes before a "~", so a trailing separator is added to
        ' make sure the last record is printed too.
        If sRight(sRest, 1) <> "~" Then sRest = sRest + "~"

        Dim table As New C1.C1PrintDocument.RenderTable(cpd1)

        table.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
        table.Columns.AddSome(5)
        ' The heading table has exactly one row, and it is rendered and disposed before the body
        ' table is built.
        table.Body.Rows.AddSome(1)
        table.Columns(0).WidthStr = "4.0cm"
        table.Columns(1).WidthStr = "2.5cm"
        table.Columns(2).WidthStr = "2.2cm"
        table.Columns(3).WidthStr = "7.0cm"
        table.Columns(4).WidthStr = "2.0cm"

        table.StyleTableCell.BackColor = Color.Khaki
        CType(table.Body.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = sArea
        CType(table.Body.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Budget"
        CType(table.Body.Cell(0, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Actual"
        CType(table.Body.Cell(0, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Detail"
        CType(table.Body.Cell(0, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Order No"

        cpd1.RenderBlock(table)
        table.Dispose()

        table = New C1.C1PrintDocument.RenderTable(cpd1)
        table.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
        table.Columns.AddSome(5)
        table.Columns(0).WidthStr = "4.0cm"
        table.Columns(1).WidthStr = "2.5cm"
        table.Columns(2).WidthStr = "2.2cm"
        table.Columns(3).WidthStr = "7.0cm"
        table.Columns(4).WidthStr = "2.0cm"
        table.StyleTableCell.BackColor = Color.White

        ' iRow counts the body rows added so far, and iRow - 1 is the zero-based index of the row
        ' being filled.
        iRow = 0
        iPos = InStr(sRest, "~")
        While iPos > 0
            sLine = sLeft(sRest, iPos - 1)
            sRest = sRight(sRest, Len(sRest) - iPos)

            ' Records with no "^" produce no row, and neither do records with only one "^".
            iPos = InStr(sLine, "^")
            If iPos > 0 Then
                ' The label is indented by eight spaces so it sits under the area name in the
                ' heading.
                sLabel = "        " & sLeft(sLine, iPos - 1)
                sLine = sRight(sLine, Len(sLine) - iPos)
                iPos = InStr(sLine, "^")
                If iPos > 0 Then
                    ' Tracing "Rent^120^Office^45^" gives the label "        Rent", Actual "120",
                    ' Detail "Office" and Order No "45". The Budget column is left blank in detail
                    ' rows.
                    iRow = iRow + 1
                    table.Body.Rows.AddSome(1)
                    table.Columns(0).WidthStr = "4.0cm"
                    table.Columns(1).WidthStr = "2.5cm"
                    table.Columns(2).WidthStr = "2.2cm"
                    table.Columns(3).WidthStr = "7.0cm"
                    table.Columns(4).WidthStr = "2.0cm"
                    table.StyleTableCell.BackColor = Color.White

                    CType(table.Body.Cell(iRow - 1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = sLabel
                    CType(table.Body.Cell((iRow - 1), 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = sLeft(sLine, iPos - 1)
                    sLine = sRight(sLine, Len(sLine) - iPos)
                    iPos = InStr(sLine, "^")
                    CType(table.Body.Cell((iRow - 1), 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = sLeft(sLine, iPos - 1)
                    sLine = sRight(sLine, Len(sLine) - iPos)
                    iPos = InStr(sLine, "^")
                    CType(table.Body.Cell((iRow - 1), 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = sLeft(sLine, iPos - 1)
                End If
            End If
            iPos = InStr(sRest, "~")
        End While
        ' The Total row goes after every detail row. When no record qualifies, iRow becomes 1 and
        ' the total fills row 0.
        iRow = iRow + 1

        table.Body.Rows.AddSome(1)
        table.Columns(0).WidthStr = "4.0cm"
        table.Columns(1).WidthStr = "2.5cm"
        table.Columns(2).WidthStr = "2.2cm"
        table.Columns(3).WidthStr = "7.0cm"
        table.Columns(4).WidthStr = "2.0cm"
        table.StyleTableCell.BackColor = Color.White

        CType(table.Body.Cell(iRow - 1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "        Total"
        ' Val reads only the leading numeric text, so text that is not a number prints as 0 in
        ' Style1.
        CType(table.Body.Cell((iRow - 1), 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = Format(Val(sBudget1), Style1)
        CType(table.Body.Cell((iRow - 1), 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = Format(Val(sBudget), Style1)

        cpd1.RenderBlock(table)
        table.Dispose()
    End Sub

End Class
