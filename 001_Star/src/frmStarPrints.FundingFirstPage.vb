' Removes repeated result rows from the Results table and lays out the first page of the funding
' report. The duplicate pass reads all results in sorted order and marks each repeat of a held
' student and title pair with Version '99'. It then deletes every marked row in one statement. The
' page routine draws a banner, text and a rule at fixed positions onto the shared print document
' cpd1, using style fields, school, site and year strings, and the form's text boxes.
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    '   Style Kinds

    Private Sub check_duplicates()

        Dim dttable As DataTable
        Dim idx As Integer
        ' Id starts as the string "0", so the Id = 0 test below is true for the first row, and
        ' again for any row whose own Id reads as 0.
        Dim Id As String = 0000000
        ' Student is a Long, so column 1 is converted to a number on each read and each
        ' comparison.
        Dim Student As Long
        Dim Title As String = ""

        Dim DORLERAAssessment As New DORLERABase
        DORLERAAssessment.OpenConnection()
        ' Repeats are caught only when they lie next to each other in this sort order.
        DORLERAAssessment.SQL = "Select * from [Results] order by [Code], [Student ID], [ID]"
        DORLERAAssessment.InitialiseCommand()
        DORLERAAssessment.InitialiseDataAdapter()
        dttable = New Data.DataTable
        DORLERAAssessment.FillDataTable(dttable)
        If dttable.Rows.Count > 0 Then

            For idx = 0 To dttable.Rows.Count - 1

                ' The first row seeds the held Id, Student and Title that later rows are compared
                ' against.
                If Id = 0 Then
                    Id = "" & dttable.Rows(idx)(0)
                    Student = "" & dttable.Rows(idx)(1)
                    Title = "" & dttable.Rows(idx)(2)
                Else
                    ' The held values stay unchanged when a row is marked, so every later repeat
                    ' in the run is marked too. For example, rows (5, 12, Maths), (7, 12, Maths),
                    ' (9, 12, Maths), (3, 14, Maths) mark 7 and 9, and then 3 becomes the held
                    ' row.
                    If Student = "" & dttable.Rows(idx)(1) And Title = "" & dttable.Rows(idx)(2) And Id <> "" & dttable.Rows(idx)(0) Then
                        'update
                        Dim sSQL As String = "Update [Results] Set [Version] = '99' where [Id] = " + ("" & dttable.Rows(idx)(0))
                        Dim DORLERAAssessment2 As New DORLERABase
                        DORLERAAssessment2.update(sSQL)
                        DORLERAAssessment2.Dispose()
                    Else
                        Id = "" & dttable.Rows(idx)(0)
                        Student = "" & dttable.Rows(idx)(1)
                        Title = "" & dttable.Rows(idx)(2)
                    End If
                End If
            Next
        End If

        dttable.Dispose()
        DORLERAAssessment.Dispose()
        ' The delete runs once, after the scan and after the reading objects are disposed; any row
        ' already holding Version '99' is removed as well.
        Dim SQL As String = "Delete * from [Results] where [Version] = '99'"
        Dim DORLERAAssessmenta As New DORLERABase
        DORLERAAssessmenta.update(SQL)
        DORLERAAssessmenta.Dispose()
    End Sub

    ''' <summary>
    ''' Draws page one in absolute coordinates, from the banner down to the signature lines, and
    ''' then calls outline_page_bottom.
    ''' </summary>
    Private Sub print_page1()
        'Report Title Headings
        Dim ri As New C1.C1PrintDocument.RenderImage(cpd1)
        ri.Style.ImageAlign.StretchHorz = True
        ri.Style.ImageAlign.StretchVert = True
        ri.Style.ImageAlign.AlignVert = C1.C1PrintDocument.ImageAlignVertEnum.Top
        ri.Style.ImageAlign.AlignHorz = C1.C1PrintDocument.ImageAlignHorzEnum.Left
        ' The banner fills a 12 by 1.4 area from the top-left corner; ri exists only to carry the
        ' stretch and alignment style passed here.
        cpd1.RenderDirectImage(0, 0, Me.Picture1.Image, 12, 1.4, ri.Style)

        sHeadings = ""
        Dim sHeading As String = "SECONDARY TERTIARY ALIGNMENT RESOURCE (STAR)"
        cpd1.RenderDirectText(0.3, 1.3, sHeading, 8, 1, lDocstyleA20B)
        sHeading = "FUNDING REPORT FORM: PARTS A, B, and C (Vs 2-2007)"             'font Arial Bold 20
        cpd1.RenderDirectText(0.3, 1.6, sHeading, 8, 1, lDocstyleA20B)
        sHeading = "Advice regarding the Secondary Tertiary Alignment Resource (STAR) Funding Report Form"             'font Arial Bold 16
        cpd1.RenderDirectText(0.3, 2.2, sHeading, 9, 1, lDocstyleA16B)
        sHeading = "This form is for the use of secondary, composite and special school boards that receive Secondary Tertiary Alignment Resource (STAR) funding."             'font Arial Regular 14
        cpd1.RenderDirectText(0.3, 2.5, sHeading, 11, 1, lDocstyleF14R)
        sHeading = "Each year schools are required to maintain this form to confirm that Crown funds allocated for STAR have been used for the purpose intended."             'font Arial Regular 14
        cpd1.RenderDirectText(0.3, 2.7, sHeading, 11, 1, lDocstyleF14R)
        sHeading = "Further Information and Help"             'font Arial Bold 14
        cpd1.RenderDirectText(0.3, 3.0, sHeading, 11, 1, lDocstyleF14B)
        sHeading = "Further information on STAR funding can be found at"             'font Arial Regular 14
        cpd1.RenderDirectText(0.3, 3.3, sHeading, 11, 1, lDocstyleF14R)
        sHeading = "."
        ' Each large dot sits at x 0.3, 0.17 above one of the reference lines drawn at x 0.5 (3.6,
        ' 3.9, 4.2), serving as its bullet.
        cpd1.RenderDirectText(0.3, 3.43, sHeading, 11, 1, lDocstyleF32B)
        sHeading = "."
        cpd1.RenderDirectText(0.3, 3.73, sHeading, 11, 1, lDocstyleF32B)
        sHeading = "."
        cpd1.RenderDirectText(0.3, 4.03, sHeading, 11, 1, lDocstyleF32B)
        sHeading = "The Funding, Staffing and Allowances Handbook        www.minedu.govt.nz/goto/resourcinghandbook"             'font Arial Regular 14
        cpd1.RenderDirectText(0.5, 3.6, sHeading, 11, 1, lDocstyleF14R)
        sHeading = "The Resourcing Division Contact Centre:                   email : resourcing@minedu.govt.nz"             'font Arial Regular 14
        cpd1.RenderDirectText(0.5, 3.9, sHeading, 11, 1, lDocstyleF14R)
        sHeading = "Ministry of Education website                                       www.minedu.govt.nz"             'font Arial Regular 14
        cpd1.RenderDirectText(0.5, 4.2, sHeading, 11, 1, lDocstyleF14R)

        ' The rule at y 5.0 separates the advice block from the school's declaration.
        cpd1.RenderDirectLine(0.3, 5.0, 10.5, 5.0, lBlocksolid2)
        sHeading = "School No :  " + sschoolnumber + "        School Name : " + sSitename
        cpd1.RenderDirectText(0.3, 5.2, sHeading, 11, 1, lDocstyleA20B)

        sHeading = "This report on the use of the STAR in " + sYear + " is a true and accurate record of the use of the resource."
        cpd1.RenderDirectText(0.3, 5.6, sHeading, 11, 1, lDocstyleA20B)

        ' An empty name prints an underscore line to be filled in by hand.
        If TextBox1.Text = "" Then
            sHeading = "Name of principal : _____________________________"            'font Arial Bold 16
        Else
            sHeading = "Name of principal : " & TextBox1.Text           'font Arial Bold 16
        End If
        cpd1.RenderDirectText(0.3, 6.1, sHeading, 11, 1, lDocstyleA16B)

        If TextBox2.Text = "" Then
            sHeading = "Name of coordinator : _____________________________"           'font Arial Bold 16
        Else
            sHeading = "Name of coordinator : " & TextBox2.Text           'font Arial Bold 16
        End If
        cpd1.RenderDirectText(4.8, 6.1, sHeading, 11, 1, lDocstyleA16B)

        ' The choice depends on TextBox2, the coordinator name, so the phone and email from
        ' TextBox3 and TextBox4 print only when a coordinator is named.
        If TextBox2.Text = "" Then
            sHeading = "Contact email and phone number for the coordinator : Ph : ___________  Email : _____________________________ "          'font Arial Bold 16
        Else
            sHeading = "Contact email and phone number for the coordinator : Ph : " & TextBox3.Text & "    Email : " & TextBox4.Text          'font Arial Bold 16
        End If
        cpd1.RenderDirectText(0.3, 6.6, sHeading, 11, 1, lDocstyleA16B)

        sHeading = "Signature of principal : ________________________"            'font Arial Bold 16
        cpd1.RenderDirectText(0.3, 7.1, sHeading, 11, 1, lDocstyleA16B)
        sHeading = "Signature of coordinator : ___________________________"           'font Arial Bold 16
        cpd1.RenderDirectText(4.8, 7.1, sHeading, 11, 1, lDocstyleA16B)

        ' Called only after all page-one content is placed.
        outline_page_bottom("1", 0)

    End Sub


    Private Sub render_logo()
    End Sub
End Class
