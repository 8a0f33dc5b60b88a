' Shows one course's cost items in an editable grid, keeps a running total, and can print them as
' a simple report. The items arrive and leave as one string in sDetails, with records ending in
' "~" and fields split by "^" in the order date, amount, detail, order number, paid. The Load
' handler parses that string into grdCosts, and accumulate rebuilds it from the grid along with
' the formatted total in sBudget. The two closing buttons both call accumulate first, and one of
' them also copies the results into the frmStarConfig text box pair chosen by iWhich. Grid row 0
' holds the headings, so every loop over items starts at row 1.
Imports C1.C1PrintDocument
Imports FlexCell

Public Class frmStarCosts
    ''' <summary>
    ''' Selects which frmStarConfig detail and cost boxes receive the results when Button3 closes
    ''' the form.
    ''' </summary>
    Public iWhich As Integer
    Public sDetails As String
    ''' <summary>
    ''' Total of the amount column, formatted with style1, so 1234.5 becomes "1234.50".
    ''' </summary>
    Public sBudget As String
    Dim sOput As String
    Dim cTot As Single
    Dim sTabformat As String
    Dim sHeading As String
    ''' <summary>
    ''' Format for every amount and total, giving at least one integer digit and exactly two
    ''' decimals.
    ''' </summary>
    Dim style1 As String = "####0.00"
    Public sCoursename As String
    Public sCoursecode As String
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Rebuilds sDetails and sBudget from the grid before they are copied, so edits in the cell
        ' still being typed are not lost.
        accumulate()
        If iWhich >= 8 Then
            ' Only the codes 20, 22, 24, 25, 26, 27 and 999 copy anything, and each goes to its
            ' matching pair of boxes; 23, 30, 31 and any value below 8 just close the form.
            If iWhich = 30 Then

            ElseIf iWhich = 31 Then
                'nothing
            ElseIf iWhich = 20 Then
                frmStarConfig.txtDetails0.Text = sDetails
                frmStarConfig.txtCosts0.Text = sBudget
            ElseIf iWhich = 22 Then
                frmStarConfig.txtDetails2.Text = sDetails
                frmStarConfig.txtCosts2.Text = sBudget
            ElseIf iWhich = 24 Then
                frmStarConfig.txtDetails4.Text = sDetails
                frmStarConfig.txtCosts4.Text = sBudget
            ElseIf iWhich = 25 Then
                frmStarConfig.txtDetails5.Text = sDetails
                frmStarConfig.txtCosts5.Text = sBudget
            ElseIf iWhich = 26 Then
                frmStarConfig.txtDetails6.Text = sDetails
                frmStarConfig.txtCosts6.Text = sBudget
            ElseIf iWhich = 27 Then
                frmStarConfig.txtDetails7.Text = sDetails
                frmStarConfig.txtCosts7.Text = sBudget
            ElseIf iWhich = 999 Then
                frmStarConfig.txtOtherDetails.Text = sDetails
                frmStarConfig.txtOthercosts.Text = sBudget
            ElseIf iWhich = 23 Then
            Else

            End If

        Else

        End If
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Leaves the results in the public fields sDetails and sBudget without writing them into
        ' frmStarConfig.
        accumulate()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim idx As Integer
        Dim tTot As Single
        Dim tabhead1 As RenderTable
        Dim tabpat1 As RenderTable

        Me.Cursor = Cursors.WaitCursor

        ' Printing is refused when the site name starts with the demonstration prefix; the jump
        ' still resets the cursor.
        Dim sFieldCheck As String = sLeft(sSitename, 22)
        If sFieldCheck = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            GoTo bypass
        End If

        ' Drops any document left from an earlier print, so pressing the button again starts an
        ' empty report.
        cpd1.KillDoc()

        cpd1.PageSettings.Landscape = False
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40

        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5

        cpd1.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left

        cpd1.PageHeader.RenderText.Text = sSitename & "                 " & "Cost details for " & sCoursename & " (" & sCoursecode & ")"


        cpd1.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cpd1.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center

        cpd1.PageFooter.RenderText.Text = "Date of printing : " & Format(Today, "dd/MM/yyyy")

        cpd1.StartDoc()
        cpd1.RenderBlockText("Cost details for " & lblCentre.Text & " for course " & sCoursename & " (" & sCoursecode & ")" & Chr(13) & Chr(13))


        ' The heading row is its own one-row table; its column widths add up to 17cm and must
        ' match the widths used for each item row below, or the columns will not line up.
        tabhead1 = New RenderTable(cpd1)
        tabhead1.Columns.AddSome(5)
        tabhead1.Body.Rows.AddSome(1)
        tabhead1.Body.Rows(0).HeightStr = "0.6cm"
        tabhead1.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
        tabhead1.Columns(0).WidthStr = "4cm"
        tabhead1.Columns(1).WidthStr = "2cm"
        tabhead1.Columns(2).WidthStr = "6cm"
        tabhead1.Columns(3).WidthStr = "3cm"
        tabhead1.Columns(4).WidthStr = "2cm"
        tabhead1.Body.Cell(0, 0).RenderText.Text = "Date"
        tabhead1.Body.Cell(0, 1).RenderText.Text = "Amount"
        tabhead1.Body.Cell(0, 2).RenderText.Text = "Detail"
        tabhead1.Body.Cell(0, 3).RenderText.Text = "Order No."
        tabhead1.Body.Cell(0, 4).RenderText.Text = "Paid?"
        tabhead1.Body.Cell(0, 0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tabhead1.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tabhead1.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Left
        tabhead1.Body.Cell(0, 3).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tabhead1.Body.Cell(0, 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right

        cpd1.RenderBlock(tabhead1)


        ' Each item becomes a separate one-row table with the same layout as the heading, so a
        ' page can break between any two items.
        For idx = 1 To grdCosts.Rows - 1
            ' Same filter as accumulate: a row counts when it has a date or an amount, so the
            ' printed total matches sBudget.
            If grdCosts.Cell(idx, 1).Text <> "" Or grdCosts.Cell(idx, 2).Text <> "" Then

                tabpat1 = New RenderTable(cpd1)
                tabpat1.Columns.AddSome(5)
                tabpat1.Body.Rows.AddSome(1)
                tabpat1.Body.Rows(0).HeightStr = "0.6cm"
                tabpat1.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
                tabpat1.Columns(0).WidthStr = "4cm"
                tabpat1.Columns(1).WidthStr = "2cm"
                tabpat1.Columns(2).WidthStr = "6cm"
                tabpat1.Columns(3).WidthStr = "3cm"
                tabpat1.Columns(4).WidthStr = "2cm"

                tabpat1.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Regular)
                tabpat1.Body.Cell(0, 0).RenderText.Text = "" & grdCosts.Cell(idx, 1).Text
                ' Prefixing "" keeps Val from receiving Nothing, and an empty or non-numeric
                ' amount prints as "0.00".
                tabpat1.Body.Cell(0, 1).RenderText.Text = Format(Val("" & grdCosts.Cell(idx, 2).Text), style1)
                tabpat1.Body.Cell(0, 2).RenderText.Text = "" & grdCosts.Cell(idx, 3).Text
                tabpat1.Body.Cell(0, 3).RenderText.Text = "" & grdCosts.Cell(idx, 4).Text
                tabpat1.Body.Cell(0, 4).RenderText.Text = "" & grdCosts.Cell(idx, 5).Text
                tabpat1.Body.Cell(0, 0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
                tabpat1.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tabpat1.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Left
                tabpat1.Body.Cell(0, 3).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
                tabpat1.Body.Cell(0, 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right

                cpd1.RenderBlock(tabpat1)
                tTot = tTot + Val(grdCosts.Cell(idx, 2).Text)
            End If
        Next
        cpd1.RenderBlockText(Chr(13) & "Total costs : " & Format(tTot, style1))
        cpd1.EndDoc()
        ' Sends the finished document to the printer without showing a preview.
        cpd1.Print(False)

bypass:
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Walks the grid rows, appends date^amount^detail^order^paid~ for every row with a date or an
    ''' amount, and sums the amounts with Val. For example, amounts "12.50" and "3" give cTot 15.5
    ''' and sBudget "15.50", while blank rows add nothing to either.
    ''' </summary>
    Private Sub accumulate()
        Dim irw As Integer
        cTot = 0
        sOput = ""
        For irw = 1 To grdCosts.Rows - 1
            If grdCosts.Cell(irw, 1).Text <> "" Or grdCosts.Cell(irw, 2).Text <> "" Then
                sOput = sOput & grdCosts.Cell(irw, 1).Text & "^" & grdCosts.Cell(irw, 2).Text & "^" & grdCosts.Cell(irw, 3).Text & "^" & grdCosts.Cell(irw, 4).Text & "^" & grdCosts.Cell(irw, 5).Text & "~"
                cTot = cTot + Val(grdCosts.Cell(irw, 2).Text)
            End If
        Next irw
        sBudget = Format(cTot, style1)
        sDetails = sOput
    End Sub

    Private Sub frmStarCosts_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmStarCosts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        Dim s As String
        Dim sText As String
        Me.setup_grdcosts()
        sText = sDetails
        ' Adds a closing "~" so the last record is found even if the stored text lacks one; an
        ' empty sDetails becomes "~", which yields one empty record and no grid rows.
        If sRight(sText, 1) <> "~" Then sText = sText & "~"
        i = InStr(sText, "~")
        cTot = 0
        Do While i > 0
            ' For "a^5^b^c^Yes~rest", i is 12, so s becomes "a^5^b^c^Yes" and sText is left as
            ' "rest".
            s = sLeft(sText, i - 1)
            sText = sRight(sText, Len(sText) - i)
            i = InStr(s, "^")
            ' A record with no "^" at all adds no row.
            If i > 0 Then
                grdCosts.Rows = grdCosts.Rows + 1
                grdCosts.Cell(grdCosts.Rows - 1, 1).Text = sLeft(s, i - 1)
                s = sRight(s, Len(s) - i)
                i = InStr(s, "^")
                If i > 0 Then
                    grdCosts.Cell(grdCosts.Rows - 1, 2).Text = sLeft(s, i - 1)
                    cTot = cTot + Val(grdCosts.Cell(grdCosts.Rows - 1, 2).Text)
                    s = sRight(s, Len(s) - i)
                Else
                    ' With no second "^", the text after the date goes into the detail column and
                    ' the amount stays blank.
                    grdCosts.Cell(grdCosts.Rows - 1, 3).Text = sRight(s, Len(s) - i)
                    cTot = cTot + Val(grdCosts.Cell(grdCosts.Rows - 1, 2).Text)
                    s = ""
                End If
                If s <> "" Then
                    i = InStr(s, "^")
                    If i > 0 Then
                        grdCosts.Cell(grdCosts.Rows - 1, 3).Text = sLeft(s, i - 1)
                        s = sRight(s, Len(s) - i)
                    Else
                        grdCosts.Cell(grdCosts.Rows - 1, 3).Text = s
                    End If
                    i = InStr(s, "^")
                    ' The order number and paid flag are set only when both are present, and
                    ' everything after the fourth "^" becomes the paid value.
                    If i > 0 Then
                        grdCosts.Cell(grdCosts.Rows - 1, 4).Text = sLeft(s, i - 1)
                        grdCosts.Cell(grdCosts.Rows - 1, 5).Text = sRight(s, Len(s) - i)
                    End If
                End If
            End If
            ' The loop variable i was reused for field searches, so it must be reset from the
            ' remaining record text before the loop test.
            i = InStr(sText, "~")
        Loop
        lblTotal.Text = "Total cost : " & Format(cTot, "####0.00")
        ' Adds 20 blank rows below the loaded items so new costs can be typed straight in.
        grdCosts.Rows = grdCosts.Rows + 20
    End Sub
    ''' <summary>
    ''' Clears the grid and sets six columns with a hidden column 0 and headings in row 0, then cuts
    ''' the grid to that single heading row so Load can append items after it.
    ''' </summary>
    Private Sub setup_grdcosts()
        With grdCosts
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 80
            .Column(2).Width = 80
            .Column(3).Width = 365
            .Column(4).Width = 80
            .Column(5).Width = 50
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Amount"
            .Cell(0, 3).Text = "Detail"
            .Cell(0, 4).Text = "Order No."
            .Cell(0, 5).Text = "Paid?"
            .Column(1).Alignment = AlignmentEnum.CenterCenter
            .Column(2).Alignment = AlignmentEnum.RightCenter
            .Column(3).Alignment = AlignmentEnum.LeftCenter
            .Column(4).Alignment = AlignmentEnum.LeftCenter
            .Column(5).Alignment = AlignmentEnum.LeftCenter

            .Rows = 1
        End With
    End Sub


    Private Sub grdCosts_LeaveCell(ByVal Sender As Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles grdCosts.LeaveCell
        If e.Col = 1 And e.Row > 0 Then
            ' A valid date has dots removed by nodots and is then rewritten as day/month/year, and
            ' any text that is not a date empties the cell.
            If IsDate(grdCosts.Cell(e.Row, e.Col).Text) Then
                grdCosts.Cell(e.Row, e.Col).Text = nodots(grdCosts.Cell(e.Row, e.Col).Text)
                grdCosts.Cell(e.Row, e.Col).Text = Format(CDate(grdCosts.Cell(e.Row, e.Col).Text), "dd/MM/yyyy")
            Else
                grdCosts.Cell(e.Row, e.Col).Text = ""
            End If
        ElseIf e.Col = 2 And e.Row > 0 Then
            ' Negative amounts are left exactly as typed, while other amounts are reformatted with
            ' style1, so an entry that is not a number becomes "0.00".
            If Val(grdCosts.Cell(e.Row, e.Col).Text) < 0 Then
            Else
                grdCosts.Cell(e.Row, e.Col).Text = Format(Val(grdCosts.Cell(e.Row, e.Col).Text), style1)
            End If
            ' Recomputes the total after every amount edit so the label stays current.
            Call accumulate()
            lblTotal.Text = "Total Cost : " & sBudget
        End If
    End Sub

    Private Sub grdCosts_MouseDown(ByVal Sender As Object, ByVal e As MouseEventArgs) Handles grdCosts.MouseDown
        Dim ir, ic As Integer
        Dim yn As Integer
        ir = grdCosts.MouseRow
        ic = grdCosts.MouseCol
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-clicking any item row asks for confirmation before removing that row.
            If ir > 0 Then
                yn = MsgBox("Delete this item?", vbYesNo)
                If yn = vbYes Then
                    grdCosts.RemoveItem(ir)
                End If
            End If
        Else

            ' Left-clicking the paid column switches it to "Yes", or from "Yes" to "No", but only
            ' on rows that have a detail.
            If ir > 0 And ic = 5 Then
                If grdCosts.Cell(ir, 3).Text <> "" Then
                    If grdCosts.Cell(ir, ic).Text <> "Yes" Then
                        grdCosts.Cell(ir, ic).Text = "Yes"
                    Else
                        grdCosts.Cell(ir, ic).Text = "No"
                    End If
                End If
            ElseIf ir > 0 And ic = 1 Then
                ' Left-clicking an empty date cell fills in today's date, and a date already
                ' present is kept.
                If grdCosts.Cell(ir, ic).Text = "" Then
                    grdCosts.Cell(ir, ic).Text = Format(Today, "dd/MM/yyyy")
                End If
            End If

        End If
    End Sub

End Class
