' Prepares the form's print document and preview before a report is built. It clears cpd1, sets
' the orientation and 40-unit margins, and picks one of two header and footer layouts. It then
' builds a set of form-level C1DocStyle objects in Arial and Times New Roman, each named by family
' letter, pixel size and weight, for later report code to use. The sfont and sFontsize fields are
' scratch values reused by both families, so they end holding the Times New Roman set. Page layout
' goes to cpd1, while every style is created against the cpd argument.
Imports C1.C1PrintDocument
Imports FlexCell

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

#Region " Set up documents and printer "
    ''' <summary>
    ''' bOrientation True gives landscape and False portrait; bfeet defaults to True, which selects
    ''' the full header and footer; sheadertext is shown after sSitename in the header.
    ''' </summary>
    Private Sub setup_printer(ByVal cpd As C1PrintDocument, ByVal sheadertext As String, ByVal bOrientation As Boolean, Optional ByVal bfeet As Boolean = True)
        ' Discards whatever cpd1 already holds, so a repeated call starts a fresh report rather
        ' than adding to the previous one.
        cpd1.KillDoc()
        'Set portrait or landscape
        cpd1.PageSettings.Landscape = bOrientation
        ' set margins
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        ' Only one layout is applied: with bfeet True the header and footer are used, and bFoot is
        ' checked only when bfeet is False.
        If bfeet Then
            ' set up header and footer
            cpd1.PageHeader.Height = 0.5
            cpd1.PageFooter.Height = 0.5
            ' use ElementWithRO to cast element as a RenderText
            CType(cpd1.PageHeader, DocumentElementWithRO).RenderText.Style.TextAlignVert = AlignVertEnum.Top
            CType(cpd1.PageHeader, DocumentElementWithRO).RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
            ' Eight spaces separate the site name from the caption; for example, "North" and
            ' "Stock list" give "North        Stock list".
            CType(cpd1.PageHeader, DocumentElementWithRO).RenderText.Text = sSitename & "        " & sheadertext
            CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
            CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Style.TextAlignVert = AlignVertEnum.Center
            ' "dd MMMM yyyy" gives a two-digit day, the full month name and a four-digit year.
            CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Text = ("Date printed : " & Format(Today, "dd MMMM yyyy"))
        ElseIf bFoot Then
            cpd1.PageFooter.Height = 0.3
            CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Style.TextAlignHorz = AlignHorzEnum.Center
            CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Style.TextAlignVert = AlignVertEnum.Center
            ' An 8-pixel Arial font keeps this footer small within its 0.3 height.
            CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Pixel)
            ' The bracketed tags are filled in with the current page number and the total page
            ' count when the document is rendered.
            CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Text = ("Date printed : " & Format(Today, "dd MMMM yyyy") & _
                                                                                           "    Page [@@PageNo@@] of [@@PageCount@@]" & _
                                                                                           Space(50) & ".")
        End If

        cpp1.PreviewPane.ZoomPercent = 100

        'set up font information for Arial
        sFontnameA = ("Arial")
        ' sFontsize is set before each size group, and fonts that share a size are created back to
        ' back without resetting it.
        sFontsize = 48
        sfont1 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 32
        sfont2 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 20
        sfont3 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        ' sfont4 reuses the size of 20 set for sfont3; only the style differs, Regular here and
        ' Bold above.
        sfont4 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        sFontsize = 14
        sfont5 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        sfont6 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 16
        sfont7 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 12
        sfont8 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        ' sfont8B is built only in the Arial set, so after this routine it still holds Arial 12
        ' bold, and there is no Times 12-bold style.
        sfont8B = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 8
        sfont10 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        sFontsize = 26
        sfont11 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sfont12 = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)

        'set up style for Arial
        lDocstyleA48B = New C1DocStyle(cpd)
        ' Each style wraps one font; its name is font letter, pixel size, then B for bold or R for
        ' regular.
        lDocstyleA48B.Font = sfont1
        lDocstyleA32B = New C1DocStyle(cpd)
        lDocstyleA32B.Font = sfont2
        lDocstyleA20B = New C1DocStyle(cpd)
        lDocstyleA20B.Font = sfont3
        lDocstyleA20R = New C1DocStyle(cpd)
        lDocstyleA20R.Font = sfont4
        lDocstyleA14R = New C1DocStyle(cpd)
        lDocstyleA14R.Font = sfont5
        ' Word wrap is turned on only for the 14-pixel styles, including the rotated one.
        lDocstyleA14R.WordWrap = True
        lDocstyleA14B = New C1DocStyle(cpd)
        lDocstyleA14B.Font = sfont6
        lDocstyleA14B.WordWrap = True
        lDocstyleA16B = New C1DocStyle(cpd)
        lDocstyleA16B.Font = sfont7
        lDocstyleA12R = New C1DocStyle(cpd)
        lDocstyleA12R.Font = sfont8
        lDocstyleA12B = New C1DocStyle(cpd)
        lDocstyleA12B.Font = sfont8B
        lDocstyleA14BRot = New C1DocStyle(cpd)
        lDocstyleA14BRot.Font = sfont6
        lDocstyleA14BRot.WordWrap = True
        ' TextAngle 90 turns the text sideways, for example for narrow column headings, and it
        ' shares sfont6 with lDocstyleA14B.
        lDocstyleA14BRot.TextAngle = 90

        lDocstyleA8R = New C1DocStyle(cpd)
        lDocstyleA8R.Font = sfont10
        lDocstyleA26R = New C1DocStyle(cpd)
        lDocstyleA26R.Font = sfont12
        lDocstyleA26B = New C1DocStyle(cpd)
        lDocstyleA26B.Font = sfont11

        'set up font information
        sFontnameF = ("Times New Roman")
        sFontsize = 48
        ' Assigning new Font objects to the sfont fields does not alter the Arial styles built
        ' above, because they were given the earlier objects.
        sfont1 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 32
        sfont2 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 20
        sfont3 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sfont4 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        sFontsize = 14
        sfont5 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        sfont6 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 16
        sfont7 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sFontsize = 12
        sfont8 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)

        sFontsize = 8
        sfont10 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        sFontsize = 26
        sfont11 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sfont12 = New System.Drawing.Font(sFontnameF, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)

        'set up style
        lDocstyleF48B = New C1DocStyle(cpd)
        lDocstyleF48B.Font = sfont1
        lDocstyleF32B = New C1DocStyle(cpd)
        lDocstyleF32B.Font = sfont2
        lDocstyleF20B = New C1DocStyle(cpd)
        lDocstyleF20B.Font = sfont3
        lDocstyleF20R = New C1DocStyle(cpd)
        lDocstyleF20R.Font = sfont4
        lDocstyleF14R = New C1DocStyle(cpd)
        lDocstyleF14R.Font = sfont5
        lDocstyleF14R.WordWrap = True
        lDocstyleF14B = New C1DocStyle(cpd)
        lDocstyleF14B.Font = sfont6
        lDocstyleF14B.WordWrap = True
        lDocstyleF16B = New C1DocStyle(cpd)
        lDocstyleF16B.Font = sfont7
        lDocstyleF12R = New C1DocStyle(cpd)
        lDocstyleF12R.Font = sfont8
        lDocstyleF14BRot = New C1DocStyle(cpd)
        lDocstyleF14BRot.Font = sfont6
        lDocstyleF14BRot.WordWrap = True
        lDocstyleF14BRot.TextAngle = 90
        lDocstyleF8R = New C1DocStyle(cpd)
        lDocstyleF8R.Font = sfont10
        lDocstyleF26B = New C1DocStyle(cpd)
        lDocstyleF26B.Font = sfont11
        lDocstyleF26R = New C1DocStyle(cpd)
        lDocstyleF26R.Font = sfont12

        ' sfont1 now holds the Times 48-bold font, so both block styles use Times rather than
        ' Arial.
        lBlocksolid = New C1DocStyle(cpd)
        lBlocksolid.Font = sfont1
        lBlocksolid.BackColor = Color.Cornsilk
        lBlocksolid2 = New C1DocStyle(cpd)
        lBlocksolid2.Font = sfont1
        lBlocksolid2.BackColor = Color.Khaki
        ' Only lBlocksolid2 gets a 2-point shape line; lBlocksolid keeps the default.
        lBlocksolid2.ShapeLine.WidthPt = 2

        ' Temporary fix for headings

        'set up font information
        sFontnameA = "Times new Roman"
        ' sFontnameA is overwritten with Times New Roman here, so after this routine it no longer
        ' names Arial. The 20- and 16-pixel styles below repeat the sizes of the F styles but use
        ' their own font fields.
        sFontsize = 20
        sfont20TB = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sfont20TR = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        sFontsize = 16
        sfont16TB = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        sfont16TR = New System.Drawing.Font(sFontnameA, sFontsize, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel)
        'set up style
        lDocstyle20TB = New C1DocStyle(cpd)
        ' These four heading styles are built from the separate sfont20/sfont16 fields, so the
        ' shared sfont1–sfont12 fields are not touched.
        lDocstyle20TB.Font = sfont20TB
        lDocstyle20TR = New C1DocStyle(cpd)
        lDocstyle20TR.Font = sfont20TR
        lDocstyle16TB = New C1DocStyle(cpd)
        lDocstyle16TB.Font = sfont16TB
        lDocstyle16TR = New C1DocStyle(cpd)
        lDocstyle16TR.Font = sfont16TR

        ' The flag is cleared only after every style exists, and this is the last step of the
        ' setup.
        bPrinterstarted = False

    End Sub
#End Region

End Class
