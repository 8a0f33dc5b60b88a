''' <summary>
''' Edits a list of cost items passed in as a delimited string, shows them in a grid with a running
''' total, and hands the edited list back. The caller fills sData, sCentre, sCourse and sBudget,
''' then calls display, which splits sData into "~"-separated records and each record at its first
''' "|" into amount and detail. Leaving an amount cell reformats it and reruns accumulate, which
''' rebuilds sData from the grid and stores the total in sBudget. Proceed runs accumulate before
''' closing, while Cancel sets sData to "Cancel", so the caller reads sData after the form closes.
''' </summary>
Public Class frmStarBubbles

    Public sData As String
    Public sCentre As String
    Public sCourse As String
    Public sBudget As String
    Private sOput As String
    ''' <summary>
    ''' Sum of Val over the amount column; display and accumulate each reset it to zero before
    ''' adding.
    ''' </summary>
    Private cTot As Single
    Private sTabformat As String
    Private sHeading As String
    Private Style1 As String = "###0.00"
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        sData = "Cancel"
        Me.Close()
    End Sub

    Private Sub frmStarBubbles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Sub display()
        Dim i As Integer
        Dim s, t As String

        With grdCosts
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 120
            .Column(2).Width = 400
            .Column(1).Alignment = 14
            .Column(2).Alignment = 6
            .Cell(0, 1).Text = "Amount"
            .Cell(0, 2).Text = "Detail"
            .Rows = 1
        End With
        lblCourse.Text = "Course/Area : " & sCourse
        lblCentre.Text = "Cost Centre : " & sCentre
        lblBudget.Text = "Budget : " & sBudget
        t = sData

        ' A trailing "~" is added so the last record is also found by the loop, e.g.
        ' "12.50|Books~3|Pens" gives two rows and a total of 15.5.
        If sRight(t, 1) <> "~" Then t = t & "~"
        i = InStr(t, "~")
        cTot = 0
        Do While i > 0
            'Process the string
            s = sLeft(t, i - 1)
            t = sRight(t, Len(t) - i)
            ' A record with no "|" adds no row and nothing to the total.
            i = InStr(s, "|")
            If i > 0 Then
                grdCosts.Rows = grdCosts.Rows + 1
                grdCosts.Cell(grdCosts.Rows - 1, 1).Text = sLeft(s, i - 1)
                s = sRight(s, Len(s) - i)
                grdCosts.Cell(grdCosts.Rows - 1, 2).Text = s
                ' Val reads only a leading number, so a non-numeric amount adds zero.
                cTot = cTot + Val(grdCosts.Cell(grdCosts.Rows - 1, 1).Text)
            End If
            i = InStr(t, "~")
        Loop
        lblTotal.Text = Format(cTot, Style1)
        ' Twenty blank rows are appended so new items can be typed in.
        grdCosts.Rows = grdCosts.Rows + 20
    End Sub

    Private Sub cmdPrint_Click(ByVal Index As Integer)
        'Not used
    End Sub

    Private Sub accumulate()
        Dim j As Integer
        cTot = 0 : sOput = ""
        For j = 1 To grdCosts.Rows - 1
            ' Rows with both cells empty are skipped; a row with only a detail still adds
            ' "|detail~" with zero to the total.
            If grdCosts.Cell(j, 1).Text <> "" Or grdCosts.Cell(j, 2).Text <> "" Then
                sOput = sOput & grdCosts.Cell(j, 1).Text & "|" & grdCosts.Cell(j, 2).Text & "~"
                cTot = cTot + Val(grdCosts.Cell(j, 1).Text)
            End If
        Next j
        ' sBudget is replaced by the computed total, so the budget passed in is no longer
        ' available in it afterwards.
        sBudget = Format(cTot, Style1) : lblTotal.Text = sBudget
        sData = sOput
    End Sub

    Private Sub grdCosts_AfterEdit(ByVal Sender As Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles grdCosts.LeaveCell
        Dim Row As Integer = e.Row, Col As Integer = e.Col
        If Col = 1 And Row > 0 Then
            ' Only non-empty, non-negative amounts are reformatted, e.g. "3" becomes "3.00"; a
            ' negative amount stays as typed but is still summed.
            If Val(grdCosts.Cell(Row, Col).Text) >= 0 And grdCosts.Cell(Row, Col).Text <> "" Then
                grdCosts.Cell(Row, Col).Text = Format(Val(grdCosts.Cell(Row, Col).Text), Style1)
            End If
            Call accumulate()
            lblTotal.Text = sBudget
        End If
        ' Runs after leaving any cell, not just amount cells.
        ensure_enough_rows()
    End Sub

    Private Sub ensure_enough_rows()
        Dim i, newrows As Integer
        ' Counts every row with an empty detail, wherever it sits, then adds rows until there are
        ' ten, e.g. four empty rows lead to six new ones.
        For i = grdCosts.Rows - 1 To 1 Step -1
            If grdCosts.Cell(i, 2).Text = "" Then
                newrows = newrows + 1
            End If
        Next i
        If newrows < 10 Then
            For i = newrows + 1 To 10
                grdCosts.Rows = grdCosts.Rows + 1
            Next i
        End If
    End Sub

    Private Sub grdCosts_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdCosts.MouseDown
        Dim wR, nC As Integer
        Dim nx As Integer
        wR = grdCosts.MouseRow : nC = grdCosts.MouseCol
        ' Row 0 is the header, which can't be deleted.
        If e.Button = MouseButtons.Right AndAlso wR > 0 Then
            nx = MsgBox("Delete this item?", MsgBoxStyle.YesNo)
            ' 6 is the Yes result; the total is not recomputed until the next amount edit or
            ' Proceed.
            If nx = 6 Then grdCosts.RemoveItem(wR)
        End If
    End Sub

    Private Sub cmdProceed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProceed.Click
        accumulate()
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' A site name starting with the demonstration name blocks printing.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            Exit Sub
        End If
        cpd1.PageSettings.Landscape = False
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5
        'Use the header
        cpd1.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageHeader.RenderText.Text = sSitename & "      Date of printing : " & Format(Today, "dd/MM/yyyy")
        Dim tbl1 As C1.C1PrintDocument.RenderTable
        Dim nx, Ax, y As Integer
        tbl1 = New C1.C1PrintDocument.RenderTable(cpd1)
        tbl1.Columns.AddSome(2)
        ' This first body row holds the column headings.
        tbl1.Body.Rows.AddSome(1)
        Ax = 1
        tbl1.Body.Rows(0).HeightStr = "1cm"
        tbl1.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
        tbl1.Columns(0).WidthStr = "2cm"
        tbl1.Columns(1).WidthStr = "8cm"
        tbl1.Body.Cell(0, 0).RenderText.Text = "Amount"
        tbl1.Body.Cell(0, 1).RenderText.Text = "Detail"
        cpd1.StartDoc()
        cpd1.RenderInlineText(lblCourse.Text & "   " & lblCentre.Text & "   " & lblBudget.Text)
        cpd1.RenderBlockText(" ")
        For nx = 1 To grdCosts.Rows - 1
            ' Only rows with a detail are printed, with the amount passed through Val and Style1.
            If grdCosts.Cell(nx, 2).Text <> "" Then
                tbl1.Body.Rows.AddSome(1)
                Ax = Ax + 1
                For y = 1 To 2
                    If y = 1 Then
                        tbl1.Body.Cell(tbl1.Body.Rows.Count - 1, y - 1).RenderText.Text = Format(Val("" & grdCosts.Cell(nx, y).Text), Style1)
                    Else
                        tbl1.Body.Cell(tbl1.Body.Rows.Count - 1, y - 1).RenderText.Text = "" & grdCosts.Cell(nx, y).Text
                    End If
                Next y
            End If
        Next nx
        ' Ax counts body rows, so Ax - 1 is this last added row, which takes the total.
        tbl1.Body.Rows.AddSome(1)
        Ax = Ax + 1
        tbl1.Columns(0).WidthStr = "2cm"
        tbl1.Columns(1).WidthStr = "8cm"
        tbl1.Body.Cell(Ax - 1, 1).RenderText.Text = "Total budget : $" & lblTotal.Text & Chr(13)
        cpd1.RenderBlock(tbl1)
        cpd1.RenderBlockText(" " & Chr(13) & Chr(10))
        cpd1.EndDoc()
        cpd1.Print(False)
    End Sub
End Class
