' Renders a financial summary report into the cpd1 print document when Button1 is clicked. The
' report is a stack of single-row RenderTables whose matching column widths make them read as one
' grid. Course rows are read from the Courses table through DORLERABase, and each row's budget,
' eight expenditure figures and recoveries figures are printed while being added into running
' totals. Overhead figures then come from pipe-separated settings read through Get_Default, are
' stored in Oddstafftotal and are folded into the grand totals. A closing block compares the
' summed income settings with total expenditure and prints a surplus or deficit note. The total
' arrays and running sums are shared by every stage, so the stages depend on running in the order
' written.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports C1.C1PrintDocument
Imports System.DateTime
Imports System.Math



Partial Public Class frmStarPrints

	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Builds the whole report in one pass, with StartDoc before any Render call and EndDoc after
	''' the last block. In fullStaffTotal, Halfstafftotal and Oddstafftotal, index j pairs with
	''' printed cell j - 6. Index 7 is the Budget cell 1, and indexes 8 to 15 are the eight
	''' expenditure cells 2 to 9. Only indexes 7 to 15 feed the printed totals.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' lTotalBudget and lFieldTotalBudget hold running recoveries income and recoveries
        ' expenditure. lFieldtotal2 and lStafftotal2 hold the overhead row's budget and
        ' expenditure. lAverageBudget holds the Contingencies setting.
        Dim lFieldtotal2, lTotalBudget, lFieldTotalBudget, lAverageBudget As Single
        Dim lStafftotal2 As Single
        ' AdminCost is reused three times: first for one course's total expenditure, then for the
        ' sum of all expenditure before the Sub totals row, and again, with overheads included,
        ' before the Grand totals row.
        Dim AdminCost, fullStaffTotal(20) As Single
        Dim Halfstafftotal(20) As Single
        ' Oddstafftotal receives the overhead figures parsed from the High_level_costs setting
        ' further down.
        Dim Oddstafftotal(20) As Single
        Dim rs As DataTable
        Dim i As Integer
        Dim ocon As DORLERABase
        ' iHowmany first counts course rows in the loop; later it is reused as the position of the
        ' next "|" while settings are parsed.
        Dim iHowmany As Integer
        Dim sTemp As String
        Dim lExtras As Single
        Dim ix As Integer
        ' dFTE holds the grand budget total, overhead budget included, for the closing summary
        ' rows.
        Dim dFTE As Decimal
        ' sArray receives the trailing High_level_costs fields in reordered slots.
        Dim sArray(7) As String

        ' iInc is the budget used as the base of the Percent column, and iRec is a recoveries
        ' income-minus-expenditure balance.
        Dim iInc, iRec As Single
        ' fdeficit and fbalance hold recoveries income and expenditure, first for each course and
        ' later for the Other income and Other expenditure settings. fUnspent holds each
        ' percentage.
        Dim fbalance, fUnspent, fdeficit As Single


        ' sHeadings and bOrientation are passed to setup_printer, which prepares cpd1 before
        ' StartDoc opens the document that every later Render call writes into.
        sHeadings = "STAR Course by Course Financial Summary"
        bOrientation = True
        setup_printer(cpd1, sHeadings, bOrientation, True)
        cpd1.StartDoc()
        TabControl1.SelectedIndex = 9

        ' The report title names the category chosen in lstCategories, or uses the all-categories
        ' wording for that exact list entry.
        If lstCategories.SelectedItem = "ALL Categories" Then
            cpd1.RenderBlockText("Analysis of ALL Categories")
        Else
            cpd1.RenderBlockText("Analysis of " & lstCategories.SelectedItem)
        End If

        ' This note is rendered in the lDocstyleA12R style and followed by two carriage returns,
        ' which leave blank lines before the tables.
        cpd1.RenderBlockText("(Do not return this table to the Ministry of Educaton as it is not a part of the returns)" & vbCr & vbCr, lDocstyleA12R)

        ' The first header table groups the column heads, and its widths add up to 27.9cm, the
        ' same as the 17-column tables below. Its 16.5cm column equals columns 2 to 11 below
        ' (1.6+1.6+1.6+1.8+1.7+1.6+1.6+1.6+1.6+1.8). As a result, Expenditure sits over Admin
        ' through Surplus, Percent over Unspent, and Recoveries (4.8cm) over the last three
        ' columns.
        Dim tb As RenderTable
        tb = New RenderTable(cpd1)
        tb.Body.StyleTableCell.Font = New Font("Tahoma", 8.0, FontStyle.Bold)

        tb.Columns.AddSome(6)
        tb.Body.Rows.AddSome(1)
        tb.Columns(0).WidthStr = "3.0cm"
        tb.Columns(1).WidthStr = "1.9cm"
        tb.Columns(2).WidthStr = "16.5cm"
        tb.Columns(3).WidthStr = "1.6cm"
        tb.Columns(4).WidthStr = "0.1cm"
        tb.Columns(5).WidthStr = "4.8cm"

        tb.Body.Cell(0, 0).StyleTableCell.TextAlignVert = AlignVertEnum.Bottom
        tb.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Left
        tb.Body.Cell(0, 3).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 5).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right

        tb.StyleTableCell.BackColor = Color.PaleGoldenrod
        CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("")
        CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = ("Income")
        CType(tb.Body.Cell(0, 2), DocumentElementWithRO).RenderText.Text = ("Expenditure")
        CType(tb.Body.Cell(0, 3), DocumentElementWithRO).RenderText.Text = ("Percent")
        CType(tb.Body.Cell(0, 4), DocumentElementWithRO).RenderText.Text = ("")
        CType(tb.Body.Cell(0, 5), DocumentElementWithRO).RenderText.Text = ("Recoveries")
        cpd1.RenderBlock(tb)
        ' Each table is disposed once rendered, so the tb variable can be reused for the next
        ' block.
        tb.Dispose()

        ' The second header row carries the column titles. These 17 widths are repeated in every
        ' course, sub total, overhead and grand total table, and must stay identical or the
        ' stacked blocks will not line up.
        tb = New RenderTable(cpd1)
        tb.Body.StyleTableCell.Font = New Font("Tahoma", 8.0, FontStyle.Bold)

        tb.Columns.AddSome(17)
        tb.Body.Rows.AddSome(1)
        tb.Columns(0).WidthStr = "3.0cm"
        tb.Columns(1).WidthStr = "1.9cm"
        tb.Columns(2).WidthStr = "1.6cm"
        tb.Columns(3).WidthStr = "1.6cm"
        tb.Columns(4).WidthStr = "1.6cm"
        tb.Columns(5).WidthStr = "1.8cm"
        tb.Columns(6).WidthStr = "1.7cm"
        tb.Columns(7).WidthStr = "1.6cm"
        tb.Columns(8).WidthStr = "1.6cm"
        tb.Columns(9).WidthStr = "1.6cm"
        tb.Columns(10).WidthStr = "1.6cm"
        tb.Columns(11).WidthStr = "1.8cm"
        tb.Columns(12).WidthStr = "1.6cm"
        ' The 0.1cm column 13 is a narrow spacer between the budget figures and the recoveries
        ' figures and is always left empty.
        tb.Columns(13).WidthStr = "0.1cm"
        tb.Columns(14).WidthStr = "1.6cm"
        tb.Columns(15).WidthStr = "1.6cm"
        tb.Columns(16).WidthStr = "1.6cm"


        tb.Body.Cell(0, 0).StyleTableCell.TextAlignVert = AlignVertEnum.Bottom
        tb.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 3).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 5).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 6).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 7).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 8).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 9).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 10).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 11).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 12).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 13).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 14).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 15).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right
        tb.Body.Cell(0, 16).StyleTableCell.TextAlignHorz = AlignHorzEnum.Right

        tb.StyleTableCell.BackColor = Color.PaleGoldenrod
        CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Course")
        CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = ("Budget")
        CType(tb.Body.Cell(0, 2), DocumentElementWithRO).RenderText.Text = ("Admin")
        CType(tb.Body.Cell(0, 3), DocumentElementWithRO).RenderText.Text = ("Staff A")
        CType(tb.Body.Cell(0, 4), DocumentElementWithRO).RenderText.Text = ("Staff B")
        CType(tb.Body.Cell(0, 5), DocumentElementWithRO).RenderText.Text = ("Course")
        CType(tb.Body.Cell(0, 6), DocumentElementWithRO).RenderText.Text = ("Materials")
        CType(tb.Body.Cell(0, 7), DocumentElementWithRO).RenderText.Text = ("Travel")
        CType(tb.Body.Cell(0, 8), DocumentElementWithRO).RenderText.Text = ("Capital")
        CType(tb.Body.Cell(0, 9), DocumentElementWithRO).RenderText.Text = ("Other")
        CType(tb.Body.Cell(0, 10), DocumentElementWithRO).RenderText.Text = ("Total")
        CType(tb.Body.Cell(0, 11), DocumentElementWithRO).RenderText.Text = ("Surplus")
        CType(tb.Body.Cell(0, 12), DocumentElementWithRO).RenderText.Text = ("Unspent")
        CType(tb.Body.Cell(0, 13), DocumentElementWithRO).RenderText.Text = ("")
        ' The asterisked heads refer to the footnote printed at the very end of the report.
        CType(tb.Body.Cell(0, 14), DocumentElementWithRO).RenderText.Text = ("Income *")
        CType(tb.Body.Cell(0, 15), DocumentElementWithRO).RenderText.Text = ("Expend *")
        CType(tb.Body.Cell(0, 16), DocumentElementWithRO).RenderText.Text = ("Balance *")

        cpd1.RenderBlock(tb)
        tb.Dispose()

        ' The connection is used in a fixed sequence. It is opened, SQL is assigned, then
        ' InitialiseCommand and InitialiseDataAdapter run, and FillDataTable loads every matching
        ' course into rs last.
        ocon = New DORLERABase
        ocon.OpenConnection()

        ' Only courses with Type 0 are listed, ordered by Title and then Code. The chosen category
        ' is passed through twinapostrophes before being placed inside the quoted SQL literal.
        If lstCategories.SelectedItem = "ALL categories" Then
            ocon.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        Else
            ocon.SQL = "Select * from [Courses] where [Type] = 0 and [Category] = '" & twinapostrophes((lstCategories.SelectedItem)) & "' order by [Title], [Code]"
        End If
        If optInclude4.Checked = False Then TabControl1.SelectedIndex = 9
        ocon.InitialiseCommand()
        ocon.InitialiseDataAdapter()
        rs = New DataTable
        ' All rows are loaded into the in-memory DataTable rs before printing starts, and the loop
        ' below reads only from rs.
        ocon.FillDataTable(rs)

        ' With no rows the loop is skipped. Every course total stays 0, and fdeficit and fbalance
        ' stay 0 for the code below.
        If rs.Rows.Count > 0 Then

            For i = 0 To rs.Rows.Count - 1
                iHowmany = iHowmany + 1

                ' Fields are read by position, so the column order of the Courses table matters.
                ' Column 8 is the budget, 9 to 16 are the eight expenditure items, 26 is
                ' recoveries income, 40 is text led by recoveries expenditure, and 2 is the row
                ' label. Writing Val("" & field) turns a null field into an empty string, which
                ' Val reads as 0.
                fullStaffTotal(7) = fullStaffTotal(7) + Val("" & rs.Rows(i)(8)) 'field total

                ' fdeficit holds this course's recoveries income, which is printed in the Income *
                ' cell and added to lTotalBudget.
                fdeficit = Val("" & rs.Rows(i)(26))

                lTotalBudget = lTotalBudget + fdeficit

                ' Only the number before the first "|" in column 40 counts, as recoveries
                ' expenditure. For example, "120.50|x" gives 120.5, while text with no "|" leaves
                ' fbalance at 0 and adds nothing to lFieldTotalBudget.
                sTemp = "" & rs.Rows(i)(40)


                fbalance = 0
                If InStr(sTemp, "|") > 0 Then
                    fbalance = Val(sLeft(sTemp, InStr(sTemp, "|") - 1))
                    lFieldTotalBudget = lFieldTotalBudget + fbalance
                End If
                ' Indexes 8 to 15 each sum the field whose position is one higher (9 to 16), and
                ' so keep the index-minus-6 pairing with printed cells 2 to 9.
                fullStaffTotal(8) = fullStaffTotal(8) + Val("" & rs.Rows(i)(9)) 'Admin cost
                fullStaffTotal(9) = fullStaffTotal(9) + Val("" & rs.Rows(i)(10))
                fullStaffTotal(10) = fullStaffTotal(10) + Val("" & rs.Rows(i)(11))
                fullStaffTotal(11) = fullStaffTotal(11) + Val("" & rs.Rows(i)(12))
                fullStaffTotal(12) = fullStaffTotal(12) + Val("" & rs.Rows(i)(13))
                fullStaffTotal(13) = fullStaffTotal(13) + Val("" & rs.Rows(i)(14))
                fullStaffTotal(14) = fullStaffTotal(14) + Val("" & rs.Rows(i)(15))
                fullStaffTotal(15) = fullStaffTotal(15) + Val("" & rs.Rows(i)(16))

                ' For this course, AdminCost is the total of its eight expenditure fields. It is
                ' printed in the Total cell and subtracted from the budget for Surplus.
                AdminCost = (Val("" & rs.Rows(i)(9)) + Val("" & rs.Rows(i)(10)) + Val("" & rs.Rows(i)(11)) + Val("" & rs.Rows(i)(12)) + Val("" & rs.Rows(i)(13)) + Val("" & rs.Rows(i)(14)) + Val("" & rs.Rows(i)(15)) + Val("" & rs.Rows(i)(16)))

                ' Each course gets its own one-row table with the same 17 widths, a regular font
                ' and a white background, so it continues the grid under the header.
                Dim tb2 As RenderTable
                tb2 = New RenderTable(cpd1)
                tb2.Body.StyleTableCell.Font = New Font("Tahoma", 8.0, FontStyle.Regular)

                tb2.Columns.AddSome(17)
                tb2.Body.Rows.AddSome(1)
                tb2.Columns(0).WidthStr = "3.0cm"
                tb2.Columns(1).WidthStr = "1.9cm"
                tb2.Columns(2).WidthStr = "1.6cm"
                tb2.Columns(3).WidthStr = "1.6cm"
                tb2.Columns(4).WidthStr = "1.6cm"
                tb2.Columns(5).WidthStr = "1.8cm"
                tb2.Columns(6).WidthStr = "1.7cm"
                tb2.Columns(7).WidthStr = "1.6cm"
                tb2.Columns(8).WidthStr = "1.6cm"
                tb2.Columns(9).WidthStr = "1.6cm"
                tb2.Columns(10).WidthStr = "1.6cm"
                tb2.Columns(11).WidthStr = "1.8cm"
                tb2.Columns(12).WidthStr = "1.6cm"
                tb2.Columns(13).WidthStr = "0.1cm"
                tb2.Columns(14).WidthStr = "1.6cm"
                tb2.Columns(15).WidthStr = "1.6cm"
                tb2.Columns(16).WidthStr = "1.6cm"

                tb2.Body.Cell(0, 0).StyleTableCell.TextAlignVert = AlignVertEnum.Top
                tb2.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 3).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 5).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 6).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 7).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 8).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 9).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 10).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 11).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 12).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 13).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 14).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 15).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                tb2.Body.Cell(0, 16).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

                tb2.StyleTableCell.BackColor = Color.White

                ' Column 2 of the course row supplies the label printed in the Course cell.
                CType(tb2.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("" & rs.Rows(i)(2))
                CType(tb2.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(8)), Style1)
                CType(tb2.Body.Cell(0, 2), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(9)), Style1)
                CType(tb2.Body.Cell(0, 3), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(10)), Style1)
                CType(tb2.Body.Cell(0, 4), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(11)), Style1)
                CType(tb2.Body.Cell(0, 5), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(12)), Style1)
                CType(tb2.Body.Cell(0, 6), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(13)), Style1)
                CType(tb2.Body.Cell(0, 7), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(14)), Style1)
                CType(tb2.Body.Cell(0, 8), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(15)), Style1)
                CType(tb2.Body.Cell(0, 9), DocumentElementWithRO).RenderText.Text = Format(Val("" & rs.Rows(i)(16)), Style1)
                CType(tb2.Body.Cell(0, 10), DocumentElementWithRO).RenderText.Text = Format(AdminCost, Style1)

                ' The Percent column is the share of the budget not yet spent. For example, a
                ' budget of 1000 and expenditure of 750 give a surplus of 250 and 100*250/1000 =
                ' 25. A budget of 0 or less prints 0 and so avoids dividing by zero. Overspending
                ' gives a negative percentage.
                iInc = Val("" & rs.Rows(i)(8))

                If iInc > 0 Then
                    fUnspent = (100 * (iInc - AdminCost) / iInc)
                Else
                    fUnspent = 0
                End If

                ' The recoveries balance is income minus expenditure, for example 500 - 120.5 =
                ' 379.5, and is printed in the Balance * cell.
                iRec = fdeficit - fbalance

                CType(tb2.Body.Cell(0, 11), DocumentElementWithRO).RenderText.Text = Format(iInc - AdminCost, Style1)
                CType(tb2.Body.Cell(0, 12), DocumentElementWithRO).RenderText.Text = Format(fUnspent, Style1)
                CType(tb2.Body.Cell(0, 13), DocumentElementWithRO).RenderText.Text = ("")
                CType(tb2.Body.Cell(0, 14), DocumentElementWithRO).RenderText.Text = Format(fdeficit, Style1)
                CType(tb2.Body.Cell(0, 15), DocumentElementWithRO).RenderText.Text = Format(fbalance, Style1)
                CType(tb2.Body.Cell(0, 16), DocumentElementWithRO).RenderText.Text = Format(iRec, Style1)

                cpd1.RenderBlock(tb2)
                tb2.Dispose()

            Next
        End If
        ' The data and the connection are released once every course row is printed; nothing below
        ' reads the database.
        rs.Dispose()
        ocon.Dispose()

        ' Oddstafftotal is still all zero here because it is filled only in the overhead step, so
        ' this AdminCost covers course expenditure alone.
        AdminCost = (Val(fullStaffTotal(8)) + Val(fullStaffTotal(9)) + Val(fullStaffTotal(10)) + Val(fullStaffTotal(11)) + Val(fullStaffTotal(12)) + Val(fullStaffTotal(13)) + Val(fullStaffTotal(14)) + Val(fullStaffTotal(15)))

        AdminCost = AdminCost + Val(Halfstafftotal(8)) + Val(Halfstafftotal(9)) + Val(Halfstafftotal(10)) + Val(Halfstafftotal(11)) + Val(Halfstafftotal(12)) + Val(Halfstafftotal(13)) + Val(Halfstafftotal(14)) + Val(Halfstafftotal(15))

        AdminCost = AdminCost + Val(Oddstafftotal(8)) + Val(Oddstafftotal(9)) + Val(Oddstafftotal(10)) + Val(Oddstafftotal(11)) + Val(Oddstafftotal(12)) + Val(Oddstafftotal(13)) + Val(Oddstafftotal(14)) + Val(Oddstafftotal(15))

        ' This Sub totals row uses the bold font and the same 17 widths as the header.
        tb = New RenderTable(cpd1)
        tb.Body.StyleTableCell.Font = New Font("Tahoma", 8.0, FontStyle.Bold)

        tb.Columns.AddSome(17)
        tb.Body.Rows.AddSome(1)
        tb.Columns(0).WidthStr = "3.0cm"
        tb.Columns(1).WidthStr = "1.9cm"
        tb.Columns(2).WidthStr = "1.6cm"
        tb.Columns(3).WidthStr = "1.6cm"
        tb.Columns(4).WidthStr = "1.6cm"
        tb.Columns(5).WidthStr = "1.8cm"
        tb.Columns(6).WidthStr = "1.7cm"
        tb.Columns(7).WidthStr = "1.6cm"
        tb.Columns(8).WidthStr = "1.6cm"
        tb.Columns(9).WidthStr = "1.6cm"
        tb.Columns(10).WidthStr = "1.6cm"
        tb.Columns(11).WidthStr = "1.8cm"
        tb.Columns(12).WidthStr = "1.6cm"
        tb.Columns(13).WidthStr = "0.1cm"
        tb.Columns(14).WidthStr = "1.6cm"
        tb.Columns(15).WidthStr = "1.6cm"
        tb.Columns(16).WidthStr = "1.6cm"

        tb.Body.Cell(0, 0).StyleTableCell.TextAlignVert = AlignVertEnum.Top
        tb.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 3).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 5).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 6).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 7).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 8).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 9).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 10).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 11).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 12).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 13).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 14).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 15).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 16).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

        tb.StyleTableCell.BackColor = Color.White
        CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Sub totals")
        ' Each cell adds the same index from the three arrays. For example, Budget uses index 7
        ' and Admin uses index 8.
        CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(7) + Halfstafftotal(7) + Oddstafftotal(7), Style1)
        CType(tb.Body.Cell(0, 2), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(8) + Halfstafftotal(8) + Oddstafftotal(8), Style1)
        CType(tb.Body.Cell(0, 3), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(9) + Halfstafftotal(9) + Oddstafftotal(9), Style1)
        CType(tb.Body.Cell(0, 4), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(10) + Halfstafftotal(10) + Oddstafftotal(10), Style1)
        CType(tb.Body.Cell(0, 5), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(11) + Halfstafftotal(11) + Oddstafftotal(11), Style1)
        CType(tb.Body.Cell(0, 6), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(12) + Halfstafftotal(12) + Oddstafftotal(12), Style1)
        CType(tb.Body.Cell(0, 7), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(13) + Halfstafftotal(13) + Oddstafftotal(13), Style1)
        CType(tb.Body.Cell(0, 8), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(14) + Halfstafftotal(14) + Oddstafftotal(14), Style1)
        CType(tb.Body.Cell(0, 9), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(15) + Halfstafftotal(15) + Oddstafftotal(15), Style1)
        CType(tb.Body.Cell(0, 10), DocumentElementWithRO).RenderText.Text = Format(AdminCost, Style1)

        ' The same percentage rule used for each course is applied to the summed budget, and a
        ' total budget of 0 prints 0.
        iInc = fullStaffTotal(7) + Halfstafftotal(7) + Oddstafftotal(7)

        If iInc > 0 Then
            fUnspent = (100 * (iInc - AdminCost) / iInc)
        Else
            fUnspent = 0
        End If

        iRec = fdeficit - fbalance

        CType(tb.Body.Cell(0, 11), DocumentElementWithRO).RenderText.Text = Format(iInc - AdminCost, Style1)
        CType(tb.Body.Cell(0, 12), DocumentElementWithRO).RenderText.Text = Format(fUnspent, Style1)
        CType(tb.Body.Cell(0, 13), DocumentElementWithRO).RenderText.Text = ("")
        ' The recoveries cells of this row show the running totals lTotalBudget and
        ' lFieldTotalBudget and their difference, covering courses only because the Other figures
        ' are added later.
        CType(tb.Body.Cell(0, 14), DocumentElementWithRO).RenderText.Text = Format(lTotalBudget, Style1)
        CType(tb.Body.Cell(0, 15), DocumentElementWithRO).RenderText.Text = Format(lFieldTotalBudget, Style1)
        CType(tb.Body.Cell(0, 16), DocumentElementWithRO).RenderText.Text = Format(lTotalBudget - lFieldTotalBudget, Style1)
        cpd1.RenderBlock(tb)
        tb.Dispose()
        'Field total row ends

        tb = New RenderTable(cpd1)
        ' The Overhead Costs row takes its figures from settings rather than from the Courses
        ' query.
        tb.Body.StyleTableCell.Font = New Font("Tahoma", 8.0, FontStyle.Regular)

        tb.Columns.AddSome(17)
        tb.Body.Rows.AddSome(1)
        tb.Columns(0).WidthStr = "3.0cm"
        tb.Columns(1).WidthStr = "1.9cm"
        tb.Columns(2).WidthStr = "1.6cm"
        tb.Columns(3).WidthStr = "1.6cm"
        tb.Columns(4).WidthStr = "1.6cm"
        tb.Columns(5).WidthStr = "1.8cm"
        tb.Columns(6).WidthStr = "1.7cm"
        tb.Columns(7).WidthStr = "1.6cm"
        tb.Columns(8).WidthStr = "1.6cm"
        tb.Columns(9).WidthStr = "1.6cm"
        tb.Columns(10).WidthStr = "1.6cm"
        tb.Columns(11).WidthStr = "1.8cm"
        tb.Columns(12).WidthStr = "1.6cm"
        tb.Columns(13).WidthStr = "0.1cm"
        tb.Columns(14).WidthStr = "1.6cm"
        tb.Columns(15).WidthStr = "1.6cm"
        tb.Columns(16).WidthStr = "1.6cm"

        tb.Body.Cell(0, 0).StyleTableCell.TextAlignVert = AlignVertEnum.Top
        tb.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 3).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 5).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 6).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 7).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 8).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 9).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 10).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 11).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 12).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 13).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 14).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 15).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 16).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

        tb.StyleTableCell.BackColor = Color.White
        CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Overhead Costs")

        ' Slots 0 to 7 of Oddstafftotal and sArray are reset. sArray(i) = 0 relies on Option
        ' Strict Off to store the number as text. Oddstafftotal indexes 8 to 15 start at zero from
        ' the declaration and are set below only for fields that are present.
        For i = 0 To 7
            Oddstafftotal(i) = 0
            sArray(i) = 0
        Next
        lFieldtotal2 = 0
        lStafftotal2 = 0

        ' ix tracks the last cell written and starts at 1, so the first expenditure field lands in
        ' cell 2.
        ix = 1

        ' High_level_costs is "|"-separated: the first field is the overhead budget, the next
        ' eight fields are the expenditure items for cells 2 to 9, and up to eight more fields go
        ' to sArray. Appending "|" lets the last field end like the others. For example,
        ' "1000|200|300" gives a budget of 1000, 200 and 300 in cells 2 and 3, an lStafftotal2 of
        ' 500, and cells 4 to 9 blank. An empty setting skips all parsing.
        sTemp = Get_Default("High_level_costs")
        If sTemp <> "" Then
            sTemp = sTemp & "|"
            iHowmany = InStr(sTemp, "|")
            If iHowmany > 0 Then
                CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(Val(sLeft(sTemp, iHowmany - 1)), Style1)
                lFieldtotal2 = Val(sLeft(sTemp, iHowmany - 1))
                Oddstafftotal(7) = lFieldtotal2
                ' sTemp is cut at the separator position with sLeft and sRight, so the next InStr
                ' finds the following field.
                sTemp = sRight(sTemp, Len(sTemp) - iHowmany)
            End If
            ' ix advances only when a field is found, so cells fill from left to right. Field i
            ' goes to Oddstafftotal(i + 8), which is cell i + 2 and keeps the index-minus-6
            ' pairing.
            For i = 0 To 7
                iHowmany = InStr(sTemp, "|")
                If iHowmany > 0 Then
                    ix = ix + 1
                    CType(tb.Body.Cell(0, ix), DocumentElementWithRO).RenderText.Text = Format(Val(sLeft(sTemp, iHowmany - 1)), Style1)
                    lStafftotal2 = (lStafftotal2 + Val(sLeft(sTemp, iHowmany - 1)))
                    Oddstafftotal(i + 8) = Val(sLeft(sTemp, iHowmany - 1))
                    sTemp = sRight(sTemp, Len(sTemp) - iHowmany)
                End If
            Next
            ' The trailing fields 1, 2, 3, 4, 5 and 7 go to sArray slots 2, 4, 6, 7, 0 and 5.
            ' Fields 0 and 6 are consumed, but their slots get "0.00" instead of the field text.
            For i = 0 To 7
                iHowmany = InStr(sTemp, "|")
                If iHowmany > 0 Then
                    Select Case i
                        Case 0
                            sArray(1) = "0.00"
                        Case 1
                            sArray(2) = sLeft(sTemp, iHowmany - 1)
                        Case 2
                            sArray(4) = sLeft(sTemp, iHowmany - 1)
                        Case 3
                            sArray(6) = sLeft(sTemp, iHowmany - 1)
                        Case 4
                            sArray(7) = sLeft(sTemp, iHowmany - 1)
                        Case 5
                            sArray(0) = sLeft(sTemp, iHowmany - 1)
                        Case 6
                            sArray(3) = "0.00"
                        Case 7
                            sArray(5) = sLeft(sTemp, iHowmany - 1)
                    End Select
                    sTemp = sRight(sTemp, Len(sTemp) - iHowmany)
                End If
            Next
        End If
        ' The overhead Total cell is lStafftotal2, and it is printed even when the setting is
        ' empty, in which case it shows 0.
        CType(tb.Body.Cell(0, 10), DocumentElementWithRO).RenderText.Text = Format(lStafftotal2, Style1)

        ' The overhead percentage uses the same rule as the course rows. For example, a budget of
        ' 1000 with 500 spent gives 50, and a budget of 0 gives 0.
        If lFieldtotal2 > 0 Then
            fUnspent = (100 * (lFieldtotal2 - lStafftotal2) / lFieldtotal2)
        Else
            fUnspent = 0
        End If

        iRec = fdeficit - fbalance

        CType(tb.Body.Cell(0, 11), DocumentElementWithRO).RenderText.Text = Format(lFieldtotal2 - lStafftotal2, Style1)
        CType(tb.Body.Cell(0, 12), DocumentElementWithRO).RenderText.Text = Format(fUnspent, Style1)
        CType(tb.Body.Cell(0, 13), DocumentElementWithRO).RenderText.Text = ("")

        ' Other income is read as a single number. For Other expenditure only the part before the
        ' first "|" counts, and a value with no "|" at all counts as 0. For example, "250|x" gives
        ' 250, while "250" gives 0.
        fdeficit = (Val(get_default("Other income"))) 'this can be displayed as income.
        sTemp = get_default("Other expenditure")
        If InStr(sTemp, "|") > 0 Then
            fbalance = Val(sLeft(sTemp, InStr(sTemp, "|") - 1))
        Else
            fbalance = 0
        End If

        CType(tb.Body.Cell(0, 14), DocumentElementWithRO).RenderText.Text = Format(fdeficit, Style1)
        CType(tb.Body.Cell(0, 15), DocumentElementWithRO).RenderText.Text = Format(fbalance, Style1)
        CType(tb.Body.Cell(0, 16), DocumentElementWithRO).RenderText.Text = Format(fdeficit - fbalance, Style1)

        ' These additions make the Grand totals recoveries cells include the Other figures, which
        ' the Sub totals row printed earlier does not.
        lTotalBudget = lTotalBudget + fdeficit
        lFieldTotalBudget = lFieldTotalBudget + fbalance

        cpd1.RenderBlock(tb)
        tb.Dispose()
        'Overhead costs row 2 ends

        AdminCost = (Val(fullStaffTotal(8)) + Val(fullStaffTotal(9)) + Val(fullStaffTotal(10)) + Val(fullStaffTotal(11)) + Val(fullStaffTotal(12)) + Val(fullStaffTotal(13)) + Val(fullStaffTotal(14)) + Val(fullStaffTotal(15)))

        AdminCost = AdminCost + Val(Halfstafftotal(8)) + Val(Halfstafftotal(9)) + Val(Halfstafftotal(10)) + Val(Halfstafftotal(11)) + Val(Halfstafftotal(12)) + Val(Halfstafftotal(13)) + Val(Halfstafftotal(14)) + Val(Halfstafftotal(15))

        ' Oddstafftotal now holds the overhead figures, so this AdminCost is course plus overhead
        ' expenditure. For example, 40000 for courses and 500 for overheads give 40500.
        AdminCost = AdminCost + Val(Oddstafftotal(8)) + Val(Oddstafftotal(9)) + Val(Oddstafftotal(10)) + Val(Oddstafftotal(11)) + Val(Oddstafftotal(12)) + Val(Oddstafftotal(13)) + Val(Oddstafftotal(14)) + Val(Oddstafftotal(15))

        ' The Grand totals row repeats the sub total layout, with figures that now include the
        ' overhead row.
        tb = New RenderTable(cpd1)
        tb.Body.StyleTableCell.Font = New Font("Tahoma", 8.0, FontStyle.Bold)

        tb.Columns.AddSome(17)
        tb.Body.Rows.AddSome(1)
        tb.Columns(0).WidthStr = "3.0cm"
        tb.Columns(1).WidthStr = "1.9cm"
        tb.Columns(2).WidthStr = "1.6cm"
        tb.Columns(3).WidthStr = "1.6cm"
        tb.Columns(4).WidthStr = "1.6cm"
        tb.Columns(5).WidthStr = "1.8cm"
        tb.Columns(6).WidthStr = "1.7cm"
        tb.Columns(7).WidthStr = "1.6cm"
        tb.Columns(8).WidthStr = "1.6cm"
        tb.Columns(9).WidthStr = "1.6cm"
        tb.Columns(10).WidthStr = "1.6cm"
        tb.Columns(11).WidthStr = "1.8cm"
        tb.Columns(12).WidthStr = "1.6cm"
        tb.Columns(13).WidthStr = "0.1cm"
        tb.Columns(14).WidthStr = "1.6cm"
        tb.Columns(15).WidthStr = "1.6cm"
        tb.Columns(16).WidthStr = "1.6cm"

        tb.Body.Cell(0, 0).StyleTableCell.TextAlignVert = AlignVertEnum.Top
        tb.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 3).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 5).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 6).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 7).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 8).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 9).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 10).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 11).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 12).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 13).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 14).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 15).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        tb.Body.Cell(0, 16).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

        tb.StyleTableCell.BackColor = Color.White
        CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Grand totals")

        ' This Budget cell now includes the overhead budget stored in Oddstafftotal(7).
        CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(7) + Halfstafftotal(7) + Oddstafftotal(7), Style1)
        CType(tb.Body.Cell(0, 2), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(8) + Halfstafftotal(8) + Oddstafftotal(8), Style1)
        CType(tb.Body.Cell(0, 3), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(9) + Halfstafftotal(9) + Oddstafftotal(9), Style1)
        CType(tb.Body.Cell(0, 4), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(10) + Halfstafftotal(10) + Oddstafftotal(10), Style1)
        CType(tb.Body.Cell(0, 5), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(11) + Halfstafftotal(11) + Oddstafftotal(11), Style1)
        CType(tb.Body.Cell(0, 6), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(12) + Halfstafftotal(12) + Oddstafftotal(12), Style1)
        CType(tb.Body.Cell(0, 7), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(13) + Halfstafftotal(13) + Oddstafftotal(13), Style1)
        CType(tb.Body.Cell(0, 8), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(14) + Halfstafftotal(14) + Oddstafftotal(14), Style1)
        CType(tb.Body.Cell(0, 9), DocumentElementWithRO).RenderText.Text = Format(fullStaffTotal(15) + Halfstafftotal(15) + Oddstafftotal(15), Style1)
        CType(tb.Body.Cell(0, 10), DocumentElementWithRO).RenderText.Text = Format(AdminCost, Style1)

        ' The grand percentage is taken against the combined course and overhead budget, and a
        ' total budget of 0 prints 0.
        iInc = fullStaffTotal(7) + Halfstafftotal(7) + Oddstafftotal(7)

        If iInc > 0 Then
            fUnspent = (100 * (iInc - AdminCost) / iInc)
        Else
            fUnspent = 0
        End If

        iRec = fdeficit - fbalance

        CType(tb.Body.Cell(0, 11), DocumentElementWithRO).RenderText.Text = Format(iInc - AdminCost, Style1)
        CType(tb.Body.Cell(0, 12), DocumentElementWithRO).RenderText.Text = Format(fUnspent, Style1)
        CType(tb.Body.Cell(0, 13), DocumentElementWithRO).RenderText.Text = ("")
        ' These recoveries totals now include Other income and Other expenditure.
        CType(tb.Body.Cell(0, 14), DocumentElementWithRO).RenderText.Text = Format(lTotalBudget, Style1)
        CType(tb.Body.Cell(0, 15), DocumentElementWithRO).RenderText.Text = Format(lFieldTotalBudget, Style1)
        CType(tb.Body.Cell(0, 16), DocumentElementWithRO).RenderText.Text = Format(lTotalBudget - lFieldTotalBudget, Style1)
        cpd1.RenderBlock(tb)
        tb.Dispose()
        'Totals row ends

        cpd1.RenderBlockText("  " & vbCr & vbCr)
        ' This note separates the budgeted Income column from the income settings summed just
        ' below.
        cpd1.RenderBlockText("N.B.  The Income column above displays the budgeted income and is NOT (but is presumbly related to) the year's four income amounts." & vbCr & vbCr)

        ' lExtras sums the Income forward and Income 1 to 4 settings. Other income is left out,
        ' which matches the first summary label.
        lExtras = 0
        lExtras = lExtras + Val("" & Get_Default("Income forward"))
        lExtras = lExtras + Val("" & Get_Default("Income 1"))
        lExtras = lExtras + Val("" & Get_Default("Income 2"))
        lExtras = lExtras + Val("" & Get_Default("Income 3"))
        lExtras = lExtras + Val("" & Get_Default("Income 4"))

        ' The Contingencies setting is read as a number. A blank value gives 0.
        lAverageBudget = Val("" & Get_Default("Contingencies"))

        ' The closing summary uses a separate two-column grid of 9.0cm and 2.0cm, headed in
        ' PaleGoldenrod like the main header.
        tb = New RenderTable(cpd1)
        tb.Body.StyleTableCell.Font = New Font("Tahoma", 8.0, FontStyle.Bold)

        tb.Columns.AddSome(2)
        tb.Body.Rows.AddSome(1)
        tb.Columns(0).WidthStr = "9.0cm"
        tb.Columns(1).WidthStr = "2.0cm"

        tb.Body.Cell(0, 0).StyleTableCell.TextAlignVert = AlignVertEnum.Bottom
        tb.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

        tb.StyleTableCell.BackColor = Color.PaleGoldenrod
        CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Detail")
        CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = ("$Amount")
        cpd1.RenderBlock(tb)
        tb.Dispose()

        ' Each of the six summary lines is its own one-row table, and i chooses the label and the
        ' figure.
        For i = 1 To 6

            tb = New RenderTable(cpd1)
            tb.Body.StyleTableCell.Font = New Font("Tahoma", 8.0, FontStyle.Regular)

            tb.Columns.AddSome(2)
            tb.Body.Rows.AddSome(1)
            tb.Columns(0).WidthStr = "9.0cm"
            tb.Columns(1).WidthStr = "2.0cm"

            tb.Body.Cell(0, 0).StyleTableCell.TextAlignVert = AlignVertEnum.Bottom
            tb.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

            tb.StyleTableCell.BackColor = Color.White
            If i = 1 Then
                CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Total income available (excluding 'Other income')")
                CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(lExtras, Style1)
            ElseIf i = 2 Then
                ' dFTE is set only in the i = 2 branch and is reused by the i = 4 branch, so the
                ' budget row has to come before the surplus row.
                dFTE = (fullStaffTotal(7) + Halfstafftotal(7) + Oddstafftotal(7))
                CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Total budgeted expenditure")
                CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(dFTE, Style1)
            ElseIf i = 3 Then
                CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Set aside for contingencies")
                CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(lAverageBudget, Style1)
            ElseIf i = 4 Then
                CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Surplus available for inclusion in budgets")
                ' This figure is income minus budget minus contingencies. For example, 100000 -
                ' 90000 - 5000 = 5000.
                CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(lExtras - dFTE - lAverageBudget, Style1)

            ElseIf i = 5 Then
                CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Total actual expenditure to date")
                ' AdminCost here is the grand expenditure, courses plus overheads, computed before
                ' the Grand totals row.
                CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(AdminCost, Style1)
            ElseIf i = 6 Then
                CType(tb.Body.Cell(0, 0), DocumentElementWithRO).RenderText.Text = ("Current unspent surplus to date")
                CType(tb.Body.Cell(0, 1), DocumentElementWithRO).RenderText.Text = Format(lExtras - AdminCost, Style1)
            End If
            cpd1.RenderBlock(tb)
            tb.Dispose()

        Next

        ' The surplus is also shown as a percentage of the summed income. Income of 0 or less
        ' gives 0 rather than dividing by zero.
        If lExtras > 0 Then
            fUnspent = (100 * (lExtras - AdminCost) / lExtras)
        Else
            fUnspent = 0
        End If

        cpd1.RenderBlockText(vbCr & vbCr)

        ' When income and expenditure are equal, the code takes the deficit branch and prints a
        ' deficit of zero. For example, income of 80000 against expenditure of 100000 gives a
        ' deficit of 20000, which is 100*20000/80000 = 25%.
        If lExtras > AdminCost Then
            cpd1.RenderBlockText("There is a surplus of allocated income over expenditure of " & Format(lExtras - AdminCost, Style1) & vbCr)
            cpd1.RenderBlockText("This surplus amounts to " & Format(fUnspent, style2) & "% of the total funding for the year." & vbCr)
        Else
            cpd1.RenderBlockText("There is a deficit of income over expenditure of " & Format(AdminCost - lExtras, Style1) & vbCr)
            ' With no income at all, the percentage line is skipped because it divides by lExtras.
            If lExtras = 0 Then GoTo skipper2
            cpd1.RenderBlockText("This deficit amounts to " & Format(100 * (AdminCost - lExtras) / lExtras, "##.0") & "% of the total funding for the year." & vbCr)
        End If
skipper2:
        ' The footnote explains the asterisked recoveries columns and is printed after either
        ' branch.
        cpd1.RenderBlockText(vbCr & "* Recoveries Income and Expenditure are those which fall outside MOE funding" & vbCr)

        ' EndDoc closes the document after the final block, and nothing may be rendered after it.
        cpd1.EndDoc()


    End Sub

End Class 'frmStarPrints
