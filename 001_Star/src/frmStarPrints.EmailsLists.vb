' Handles two tabs of the print form: emailing one file as an attachment, and defining saved
' column layouts for lists. For email, the preview is exported to PDF or a file is picked, and the
' recipients are kept as one "|"-terminated setting read and written through get_default and
' save_default. The message then goes out through SmtpClient using the provider and sender address
' settings, which are mirrored in sProvider and sSchoolemail. For lists, UDLists records are
' loaded into grdUDLists, and the chosen record's Details string is unpacked into grdList columns
' and packed back on save. lUDListrec holds the open record number, and 0 means the next save
' inserts a new record.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Imports System.IO
Imports Ionic.Zip
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports FlexCell

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the email tab and offers to export the current preview document to PDF before
    ''' showing it, so the exported file can become the attachment.
    ''' </summary>
    Private Sub cmdEmails_Click(sender As Object, e As EventArgs) Handles cmdEmails.Click
        Dim i As Integer
        Dim sChar As String
        Dim sName As String

        show_emails()
        lblEmailDoc.Text = "Click here to select attachment"

        txtProvider.Text = get_default("School Provider")
        sProvider = txtProvider.Text
        txtSchoolemail.Text = get_default("School Email")
        sSchoolemail = txtSchoolemail.Text

        ' Builds a file-name-friendly copy of the site name by dropping full stops, commas,
        ' colons, semicolons and apostrophes; for example "St. Mary's, Town" becomes "St Marys
        ' Town".
        sName = ""
        For i = 1 To Len(sSitename)
            sChar = Mid(sSitename, i, 1)
            If sChar <> "." And sChar <> "," And sChar <> ":" And sChar <> ";" And sChar <> "'" Then
                sName = sName & Mid(sSitename, i, 1)
            End If
        Next i

        ' Purpose 105 gets a suggested name such as "FRF St Marys Town 2024.pdf" built from the
        ' cleaned name and sYear; other purposes get the bare "*.pdf" pattern, which the test
        ' below treats as no name chosen.
        Select Case iPurpose
            Case 105
                sfd1.FileName = "FRF " & sName & " " & sYear & ".pdf"
            Case Else
                sfd1.FileName = "*.pdf"
        End Select

        Dim dlgResult As DialogResult = sfd1.ShowDialog()

        ' Exports only when the dialog was accepted with a real name. A name still equal to "*.pdf"
        ' counts as cancelled.
        If dlgResult = DialogResult.OK And sfd1.FileName <> "" And sfd1.FileName <> "*.pdf" Then
            ' Adds ".pdf" only when the file name has no extension.
            If System.IO.Path.GetExtension(sfd1.FileName) = "" Then
                sfd1.FileName = sfd1.FileName & ".pdf"
            End If
            Me.Cursor = Cursors.WaitCursor
            cpd1.ExportToPDF(sfd1.FileName, True, False)
            ' The label shows the exported name only, and the send step attaches the path
            ' in this label.
            lblEmailDoc.Text = sfd1.FileName
        End If
        ' The list is rebuilt whether or not the export happened; show_emails clears it itself, so
        ' the extra Clear has no further effect.
        lstEmails.Items.Clear()
        show_emails()

        ' Tab 10 is the email tab, and the same index is used by cmdSendattachment_Click.
        TabControl1.SelectedIndex = 10
        txtEmailMessage.Text = get_default("Email message")
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub show_emails()
        Dim sString As String
        Dim i As Integer

        sString = get_default("Email addresses")
        lstEmails.Items.Clear()

        If sString <> "" Then
            i = InStr(sString, "|")
            While i > 0
                lstEmails.Items.Add(sLeft(sString, i - 1))
                sString = sRight(sString, Len(sString) - i)
                i = InStr(sString, "|")
            End While
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick the attachment, starting from the last PDF name, and checks with Dir that
    ''' the file exists; Dir returns "" for a missing file, and then sending is disabled.
    ''' </summary>
    Private Sub Label33_Click(sender As Object, e As EventArgs) Handles lblEmailDoc.Click
        Dim sFileName As String

        ofd1.FileName = sfd1.FileName
        ofd1.ShowDialog()
        If ofd1.FileName <> "" Then
            lblEmailDoc.Text = ofd1.FileName
            sFileName = Dir(ofd1.FileName)
            If sFileName = "" Then
                MsgBox("Selected file not found." & Chr(13) & "Please reselect")
                cmdSendEmail.Enabled = False
                Exit Sub
            End If
            lblEmailDoc.Text = ofd1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Enter in TextBox5 either adds a new address or replaces the one opened by a double-click;
    ''' other keys pass through unchanged.
    ''' </summary>
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Stops the Enter key from being processed further by the text box once it has been
            ' handled here.
            e.SuppressKeyPress = True
            ' The only check on an address is that it contains both "." and "@"; text failing it
            ' stays in the box and nothing is saved.
            If InStr(TextBox5.Text, ".") > 0 And InStr(TextBox5.Text, "@") > 0 Then
                ' A non-empty sClicked means a double-clicked entry is being edited. The entry at
                ' the current selection is removed, and the edited text is added at the end of the
                ' list rather than in its old place.
                If sClicked <> "" Then
                    lstEmails.Items.RemoveAt(lstEmails.SelectedIndex)
                    lstEmails.Items.Add(TextBox5.Text)
                    TextBox5.Text = ""
                    sClicked = ""
                Else
                    lstEmails.Items.Add(TextBox5.Text)
                    TextBox5.Text = ""
                End If
                save_emails()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes every list entry followed by "|", so show_emails can read each one back, including
    ''' the last.
    ''' </summary>
    Private Sub save_emails()
        Dim i As Integer
        Dim sString As String

        sString = ""
        For i = 0 To lstEmails.Items.Count - 1
            sString = sString & lstEmails.Items.Item(i) & "|"
        Next i
        save_default("Email addresses", sString)
    End Sub


    Private Sub lstEmails_Click(sender As Object, e As EventArgs) Handles lstEmails.Click

    End Sub

    ''' <summary>
    ''' Double-clicking copies the entry into TextBox5 and records it in sClicked, so the next Enter
    ''' in TextBox5 replaces that entry.
    ''' </summary>
    Private Sub lstEmails_DoubleClick(sender As Object, e As EventArgs) Handles lstEmails.DoubleClick
        If lstEmails.SelectedIndex > -1 Then
            sClicked = lstEmails.Items(lstEmails.SelectedIndex)
            TextBox5.Text = lstEmails.Items(lstEmails.SelectedIndex)
            TextBox5.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A right-click offers to delete the entry that is currently selected and, if confirmed, saves
    ''' the shortened list at once.
    ''' </summary>
    Private Sub lstEmails_MouseDown(sender As Object, e As MouseEventArgs) Handles lstEmails.MouseDown
        Dim iResponse As Integer

        If e.Button = MouseButtons.Right Then
            If lstEmails.SelectedIndex > -1 Then
                iResponse = MsgBox("Delete " & lstEmails.SelectedItem & "?", MsgBoxStyle.YesNo)
                If iResponse = vbYes Then
                    lstEmails.Items.RemoveAt(lstEmails.SelectedIndex)
                    save_emails()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the email tab directly without exporting anything, resetting the attachment label and
    ''' reloading addresses and provider settings the same way cmdEmails_Click does.
    ''' </summary>
    Private Sub cmdSendattachment_Click(sender As Object, e As EventArgs) Handles cmdSendattachment.Click
        clear_buttons()
        TabControl1.Visible = True
        cmdSendattachment.Image = picStars.Image
        cmdSendattachment.ForeColor = Color.White
        TabControl1.SelectedIndex = 10

        show_emails()
        lblEmailDoc.Text = "Click here to select attachment"

        txtProvider.Text = get_default("School Provider")
        sProvider = txtProvider.Text
        txtSchoolemail.Text = get_default("School Email")
        sSchoolemail = txtSchoolemail.Text
    End Sub
    ''' <summary>
    ''' Stores the message text as the default each time the box loses focus, so cmdEmails_Click can
    ''' offer it again.
    ''' </summary>
    Private Sub txtEmailMessage_LostFocus(sender As Object, e As EventArgs) Handles txtEmailMessage.LostFocus
        save_default("Email message", txtEmailMessage.Text)
    End Sub

    ''' <summary>
    ''' Sends one message with the chosen attachment, after a series of checks that each stop with a
    ''' message box. The form is closed and disposed after any send attempt, whether or not the send
    ''' succeeded.
    ''' </summary>
    Private Sub cmdSendEmail_Click(sender As Object, e As EventArgs) Handles cmdSendEmail.Click
        Dim SmtpServer As SmtpClient
        Dim msg As MailMessage
        Dim email As MailAddress
        Dim iError As Boolean

        ' Sites whose name begins with "Selbetor Demonstration" cannot send mail.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not send emails from the demonstration version" & Chr(13) &
                   "Contact Selbetor Software for further information")
            Exit Sub
        End If

        ' The placeholder text counts as no attachment, because the send step reads the attachment
        ' path from this label.
        If lblEmailDoc.Text = "" Or lblEmailDoc.Text = "Click here to select attachment" Then
            MsgBox("No attachment selected")
            Exit Sub
        End If

        If lstEmails.SelectedItems.Count = 0 Then
            MsgBox("No email address(es) selected")
            Exit Sub
        End If
        If txtEmailMessage.Text = "" Then
            MsgBox("No message entered")
            Exit Sub
        End If
        If txtSubject.Text = "" Then
            MsgBox("No message subject entered")
            Exit Sub
        End If
        If sProvider = "" Then
            MsgBox("No School Email Provider entered")
            Exit Sub
        End If
        If sSchoolemail = "" Then
            MsgBox("No Source Email Address entered")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The fields are refreshed from the text boxes after validation, so the checks above used
        ' the values last stored by the LostFocus handlers or the tab setup.
        sProvider = txtProvider.Text
        sSchoolemail = txtSchoolemail.Text
        ' Uses plain SMTP on port 25 to the provider host typed by the user; no credentials or SSL
        ' are set here.
        SmtpServer = New SmtpClient(sProvider, 25)
        SmtpServer.Host = sProvider

        ' The sender shows the site name as its display name.
        email = New MailAddress(sSchoolemail, sSitename)
        ' The recipient is lstEmails.SelectedItem, which is the first of the selected entries when
        ' several are selected.
        msg = New MailMessage(sSchoolemail, lstEmails.SelectedItem)
        msg.Body = txtEmailMessage.Text
        msg.Subject = txtSubject.Text
        If lblEmailDoc.Text <> "" Then
            Dim attachment As System.Net.Mail.Attachment
            attachment = New System.Net.Mail.Attachment(lblEmailDoc.Text)
            msg.Attachments.Add(attachment)
        End If
        Dim from As MailAddress = email
        msg.From = from
        iError = False
        ' Any exception from Send is caught and reported with a general message; iError then stops
        ' the "Email sent" confirmation from showing.
        Try
            SmtpServer.Send(msg)
        Catch
            MsgBox("For some reason the email failed to be sent")
            iError = True
        End Try

        msg.Dispose()
        Me.Cursor = Cursors.Arrow
        If Not iError Then
            MsgBox("Email sent")
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shows help text explaining that the provider field takes an SMTP server host name, not an
    ''' email address.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        MsgBox("The 'Provider Address' is the address of your Internet" & Chr(13) &
               "Service Provider's network and takes the form" & Chr(13) & Chr(13) &
               "e.g. 'smtp.xtra.co.nz' or 'smtp.clear.net.nz'." & Chr(13) & Chr(13) &
               "You might need to check with your IT person to find out what this address is." & Chr(13) &
               "Please note that it is NOT an email address.")
    End Sub

    ''' <summary>
    ''' Each LostFocus handler keeps the module field and the stored setting in step with its text
    ''' box.
    ''' </summary>
    Private Sub txtSchoolemail_LostFocus(sender As Object, e As EventArgs) Handles txtSchoolemail.LostFocus
        sSchoolemail = txtSchoolemail.Text
        save_default("School Email", sSchoolemail)
    End Sub

    Private Sub txtProvider_LostFocus(sender As Object, e As EventArgs) Handles txtProvider.LostFocus
        sProvider = txtProvider.Text
        save_default("School Provider", sProvider)
    End Sub

    ''' <summary>
    ''' Opens the user-designed list tab (index 7) with a fresh list catalogue, an empty column grid
    ''' and the field choices for courses. The date range is set to the whole of sYear in
    ''' day/month/year form, for example 01/01/2024 to 31/12/2024.
    ''' </summary>
    Private Sub cmdUDLists_Click(sender As Object, e As EventArgs) Handles cmdUDLists.Click
        sHeadings = ""
        clear_buttons()
        TabControl1.Visible = True
        cmdUDLists.Image = picStars.Image
        cmdUDLists.ForeColor = Color.White
        TabControl1.SelectedIndex = 7

        load_udlists()
        setup_grdlist()
        load_data_fields()
        txtListtitle.Text = ""

        optCurrent.Checked = True
        txtStart.Text = "01/01/" & sYear
        txtEnd.Text = "31/12/" & sYear
        optCourses.Checked = True
        Label47.Visible = False
        grdCourses.Visible = False
        RadioButton1.Checked = False
        optByyear.Checked = True
    End Sub

    ''' <summary>
    ''' Loads every UDLists record, ordered by title, into grdUDLists. Only column 1 (the title) is
    ''' visible. Column 0 holds the value used as the record number for updates and deletes, and
    ''' column 2 holds the packed Details string.
    ''' </summary>
    Private Sub load_udlists()
        Dim dt As DataTable
        Dim i As Integer
        Dim oDA As DORLERABase

        ' Row 0 is a hidden header, so data rows start at 1, and an empty table leaves just that
        ' hidden row.
        With grdUDLists
            .Range(0, 0, grdUDLists.Rows - 1, grdUDLists.Cols - 1).ClearAll()
            .Rows = 1
            .Cols = 3
            .Row(0).Height = 0
            .Column(0).Width = 0
            .Column(1).Width = 300
            .Column(2).Width = 0
        End With

        oDA = New DORLERABase
        oDA.OpenConnection()

        ' Records are read by column position, so the code relies on the table's first three
        ' columns being the record number, title and details, in that order.
        oDA.SQL = "Select * from [UDLists] order by [Title]"
        oDA.InitialiseCommand()

        oDA.InitialiseDataAdapter()
        dt = New DataTable
        oDA.FillDataTable(dt)

        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                grdUDLists.Rows = grdUDLists.Rows + 1
                grdUDLists.Cell(grdUDLists.Rows - 1, 0).Text = "" & dt.Rows.Item(i)(0).ToString
                grdUDLists.Cell(grdUDLists.Rows - 1, 1).Text = "" & dt.Rows.Item(i)(1).ToString
                grdUDLists.Cell(grdUDLists.Rows - 1, 2).Text = "" & dt.Rows.Item(i)(2).ToString
            Next i
        End If

        dt.Dispose()
        oDA.Dispose()
    End Sub

    ''' <summary>
    ''' Fills grdFields with the fields a list can show: course fields when optCourses is checked,
    ''' otherwise student fields. Column 0 holds a numeric field code, column 1 the visible name and
    ''' column 2 a default heading; only column 1 is visible.
    ''' </summary>
    Private Sub load_data_fields()
        With grdFields
            .Range(0, 0, grdFields.Rows - 1, grdFields.Cols - 1).ClearAll()
            ' 124 rows are allocated but only rows 1 to 18 (courses) or 1 to 21 (students) are
            ' filled; the rest stay blank.
            .Rows = 124
            .Cols = 3
            .Row(0).Height = 0
            .Column(0).Width = 0
            .Column(1).Width = 300
            .Column(2).Width = 0
            ' Course codes run in the 100s and student codes in the 200s, with 199 and 299 for a
            ' blank column. The first digit therefore tells which kind of list a code belongs to.
            If optCourses.Checked Then
                .Cell(1, 1).Text = "Course Title"
                .Cell(1, 0).Text = "101"
                .Cell(1, 2).Text = "Title"
                .Cell(2, 1).Text = "Course Code"
                .Cell(2, 0).Text = "102"
                .Cell(2, 2).Text = "Code"
                .Cell(3, 1).Text = "Current?"
                .Cell(3, 0).Text = "103"
                .Cell(3, 2).Text = "Current?"
                .Cell(4, 1).Text = "Start Date"
                .Cell(4, 0).Text = "104"
                .Cell(4, 2).Text = "Start"
                .Cell(5, 1).Text = "End Date"
                .Cell(5, 0).Text = "105"
                .Cell(5, 2).Text = "End"
                .Cell(6, 1).Text = "Hours"
                .Cell(6, 0).Text = "106"
                .Cell(6, 2).Text = "Hours"
                .Cell(7, 1).Text = "Comment"
                .Cell(7, 0).Text = "107"
                .Cell(7, 2).Text = "Comment"
                .Cell(8, 1).Text = "Total Budget"
                .Cell(8, 0).Text = "108"
                .Cell(8, 2).Text = "Budget"
                .Cell(9, 1).Text = "Expenditure to date"
                .Cell(9, 0).Text = "109"
                .Cell(9, 2).Text = "Spent so far"
                .Cell(10, 1).Text = "Surplus Available"
                .Cell(10, 0).Text = "110"
                .Cell(10, 2).Text = "Surplus"
                .Cell(11, 1).Text = "No of Students"
                .Cell(11, 0).Text = "111"
                .Cell(11, 2).Text = "Students"
                .Cell(12, 1).Text = "No of standards taken"
                .Cell(12, 0).Text = "112"
                .Cell(12, 2).Text = "Units taken"
                .Cell(13, 1).Text = "No of standards passed"
                .Cell(13, 0).Text = "113"
                .Cell(13, 2).Text = "Units passed"
                .Cell(14, 1).Text = "Percentage standards passed"
                .Cell(14, 0).Text = "114"
                .Cell(14, 2).Text = "% passed"
                .Cell(15, 1).Text = "No of Other Outcomes taken"
                .Cell(15, 0).Text = "115"
                .Cell(15, 2).Text = "Outcomes taken"
                .Cell(16, 1).Text = "No of Other Outcomes Passed"
                .Cell(16, 0).Text = "116"
                .Cell(16, 2).Text = "Outcomes Passed"
                .Cell(17, 1).Text = "Percentage outcomes passed"
                .Cell(17, 0).Text = "117"
                .Cell(17, 2).Text = "% passed"
                .Cell(18, 1).Text = "Blank column"
                .Cell(18, 0).Text = "199"
                .Cell(18, 2).Text = "Blank"
            Else
                .Cell(1, 1).Text = "Family name"
                .Cell(1, 0).Text = "201"
                .Cell(1, 2).Text = "Family name"
                .Cell(2, 1).Text = "First names"
                .Cell(2, 0).Text = "202"
                .Cell(2, 2).Text = "First names"
                .Cell(3, 1).Text = "Year"
                .Cell(3, 0).Text = "203"
                .Cell(3, 2).Text = "Year"
                .Cell(4, 1).Text = "Gender"
                .Cell(4, 0).Text = "204"
                .Cell(4, 2).Text = "Gender"
                .Cell(5, 1).Text = "Ethnicity"
                .Cell(5, 0).Text = "205"
                .Cell(5, 2).Text = "Ethnicity"
                .Cell(6, 1).Text = "NSID"
                .Cell(6, 0).Text = "206"
                .Cell(6, 2).Text = "NSID"
                .Cell(7, 1).Text = "Date of Birth"
                .Cell(7, 0).Text = "207"
                .Cell(7, 2).Text = "DOB"
                ' Codes 219 and 220 sit in rows 8 and 9, out of numeric order, so a field is
                ' identified by the code in column 0 and not by its row.
                .Cell(8, 1).Text = "Caregiver Name"
                .Cell(8, 0).Text = "219"
                .Cell(8, 2).Text = "Caregiver Name"
                .Cell(9, 1).Text = "Caregiver Phone"
                .Cell(9, 0).Text = "220"
                .Cell(9, 2).Text = "Caregiver Phone"
                .Cell(10, 1).Text = "Courses taken"
                .Cell(10, 0).Text = "208"
                .Cell(10, 2).Text = "Courses"
                .Cell(11, 1).Text = "No of Courses taken"
                .Cell(11, 0).Text = "209"
                .Cell(11, 2).Text = "No of Courses"
                .Cell(12, 1).Text = "No of standards taken"
                .Cell(12, 0).Text = "210"
                .Cell(12, 2).Text = "Units taken"
                .Cell(13, 1).Text = "No of Standards gained"
                .Cell(13, 0).Text = "211"
                .Cell(13, 2).Text = "Units gained"
                .Cell(14, 1).Text = "Credits taken"
                .Cell(14, 0).Text = "212"
                .Cell(14, 2).Text = "Creds taken"
                .Cell(15, 1).Text = "Credits gained"
                .Cell(15, 0).Text = "213"
                .Cell(15, 2).Text = "Creds gained"
                .Cell(16, 1).Text = "Percentage success"
                .Cell(16, 0).Text = "214"
                .Cell(16, 2).Text = "% success"
                .Cell(17, 1).Text = "Other Outcomes taken"
                .Cell(17, 0).Text = "215"
                .Cell(17, 2).Text = "Other Outcomes"
                .Cell(18, 1).Text = "No of Outcomes taken"
                .Cell(18, 0).Text = "216"
                .Cell(18, 2).Text = "Outcomes taken"
                .Cell(19, 1).Text = "Other Outcomes Passed"
                .Cell(19, 0).Text = "217"
                .Cell(19, 2).Text = "Outcomes Passed"
                .Cell(20, 1).Text = "Percentage passed"
                .Cell(20, 0).Text = "218"
                .Cell(20, 2).Text = "% passed"
                .Cell(21, 1).Text = "Blank column"
                .Cell(21, 0).Text = "299"
                .Cell(21, 2).Text = "Blank"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Resets grdList to its label column only. Rows 1 to 3 hold each list column's heading,
    ''' alignment and process text, and rows 4 and 5 are hidden. Row 4 is saved with the list, but
    ''' row 5 is not.
    ''' </summary>
    Private Sub setup_grdlist()
        With grdList
            .Range(0, 0, grdList.Rows - 1, grdList.Cols - 1).ClearAll()
            .Rows = 6
            .Cols = 1
            .Column(0).Width = 65
            .Row(4).Height = 0
            .Row(5).Height = 0
            .Cell(0, 0).Text = "Resize cols"
            .Cell(1, 0).Text = "Heading"
            .Cell(2, 0).Text = "Alignment"
            .Cell(3, 0).Text = "Process"
        End With
    End Sub

    ''' <summary>
    ''' Opens the clicked saved list. The clicked row is highlighted, the title and record number
    ''' are taken from it, and its Details string is unpacked into grdList.
    ''' </summary>
    Private Sub grdUDLists_Click(Sender As Object, e As EventArgs) Handles grdUDLists.Click
        Dim i, c, j, k As Integer
        Dim y As Integer
        Dim x As Long
        Dim sString As String
        Dim sStore As String

        ' bLoading is set while grdList is rebuilt and cleared at the end.
        bLoading = True
        setup_grdlist()

        With grdUDLists
            y = .MouseRow
            x = .MouseCol
            ' MouseRow is -1 when the click is not on a row, and then the grids are left as just
            ' reset.
            If y > -1 Then
                For i = 1 To grdUDLists.Rows - 1
                    If i = y Then
                        .Cell(i, 1).BackColor = Color.SkyBlue
                    Else
                        .Cell(i, 1).BackColor = Color.White
                    End If
                Next i

                txtListtitle.Text = .Cell(y, 1).Text
                lUDListrec = Val(.Cell(y, 0).Text)

                ' Details layout: one digit for the list kind (0 courses, 1 students), four
                ' letters "Port" or "Land", then one group per column of
                ' heading~alignment~process~row4value~width|. For example, "1PortFamily
                ' name~Left~~201~120|" gives a portrait student list with one column 120 wide.
                sString = .Cell(y, 2).Text
                ' Val of a non-digit gives 0, so anything other than a leading digit 1 or higher
                ' opens as a course list.
                c = Val(sLeft(sString, 1))
                If c = 0 Then
                    grpCourses.Visible = True
                    grpKids.Visible = False
                    optCourses.Checked = True
                Else
                    grpCourses.Visible = False
                    grpKids.Visible = True
                    optStudents.Checked = True
                End If

                ' The orientation test reads the four letters after the kind digit; an unknown
                ' value falls back to portrait.
                sString = sRight(sString, Len(sString) - 1)
                If sLeft(sString, 4) = "Port" Then
                    optPortrait.Checked = True
                ElseIf sLeft(sString, 4) = "Land" Then
                    optLandscape.Checked = True
                Else
                    optPortrait.Checked = True
                End If
                load_data_fields()
                ' Four characters are always dropped as the orientation, whether or not they
                ' matched.
                sString = sRight(sString, Len(sString) - 4)
                sStore = sString
                j = InStr(sStore, "|")
                x = 0
                ' Each pass takes one "|"-terminated group, adds it as a new grdList column x, and
                ' numbers that column in row 0.
                While j > 0
                    x = x + 1
                    sString = sLeft(sStore, j - 1)
                    grdList.Cols = x + 1
                    grdList.Cell(0, x).Text = "" & x
                    ' The first four fields end in "~", and the text after the fourth "~" is the
                    ' column width in pixels.
                    k = InStr(sString, "~")
                    grdList.Cell(1, x).Text = sLeft(sString, k - 1)
                    sString = sRight(sString, Len(sString) - k)
                    k = InStr(sString, "~")
                    grdList.Cell(2, x).Text = sLeft(sString, k - 1)
                    sString = sRight(sString, Len(sString) - k)
                    k = InStr(sString, "~")
                    grdList.Cell(3, x).Text = sLeft(sString, k - 1)
                    sString = sRight(sString, Len(sString) - k)
                    k = InStr(sString, "~")

                    grdList.Cell(4, x).Text = sLeft(sString, k - 1)
                    grdList.Column(x).Width = Val(sRight(sString, Len(sString) - k))
                    ' Drops the group just read, including its "|", so InStr finds the next group.
                    sStore = sRight(sStore, Len(sStore) - j)
                    j = InStr(sStore, "|")
                End While
            End If
        End With
        bLoading = False
    End Sub

    ''' <summary>
    ''' Deletes the open list after confirmation, then reloads the catalogue and resets to a new,
    ''' empty list.
    ''' </summary>
    Private Sub cmdDeletelist_Click(sender As Object, e As EventArgs) Handles cmdDeletelist.Click
        Dim response As Integer
        Dim oDA As DORLERABase

        If lUDListrec > -1 Then
            If txtListtitle.Text <> "" Then
                response = MsgBox("Delete the " & txtListtitle.Text & " list?", MsgBoxStyle.YesNo)
                If response = vbYes Then
                    oDA = New DORLERABase
                    ' The record number is joined into the SQL as a number.
                    oDA.SQL = "Delete * from [UDLists] where [ID] = " & lUDListrec
                    oDA.InitialiseCommand()
                    oDA.ExecuteStoredProcedure()
                    oDA.Dispose()

                    load_udlists()
                    lUDListrec = 0
                    txtListtitle.Text = ""
                    setup_grdlist()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the column grid and title. lUDListrec = 0 makes the next save insert a new record
    ''' instead of updating one.
    ''' </summary>
    Private Sub cmdNewlist_Click(sender As Object, e As EventArgs) Handles cmdNewlist.Click
        setup_grdlist()
        txtListtitle.Text = ""
        lUDListrec = 0
    End Sub

    ''' <summary>
    ''' Leaving the title box saves the list at once, so every change of focus writes to the
    ''' database.
    ''' </summary>
    Private Sub txtListtitle_LostFocus(sender As Object, e As EventArgs) Handles txtListtitle.LostFocus
        save_UDList()
    End Sub

    ''' <summary>
    ''' Packs the list kind, orientation and grdList columns into the Details format read by
    ''' grdUDLists_Click. It then updates the open record, or inserts a new one when lUDListrec is
    ''' 0, and reloads the catalogue.
    ''' </summary>
    Private Sub save_UDList()
        Dim i As Integer
        Dim sString As String
        Dim oDA1 As DORLERABase
        Dim oDA2 As DORLERABase

        If txtListtitle.Text = "" Then
            MsgBox("Please give your list a name")
        Else
            ' The leading digit and the four-letter orientation follow the same layout that
            ' grdUDLists_Click reads back.
            If optCourses.Checked Then
                sString = "0"
            Else
                sString = "1"
            End If

            If optPortrait.Checked Then
                sString = sString & "Port"
            Else
                sString = sString & "Land"
            End If
            ' Each column becomes heading~alignment~process~row4value~width|, taken from rows 1 to
            ' 4 and the column width. Row 5 is not saved.
            For i = 1 To grdList.Cols - 1
                sString = sString & grdList.Cell(1, i).Text & "~"
                sString = sString & grdList.Cell(2, i).Text & "~"
                sString = sString & grdList.Cell(3, i).Text & "~"
                sString = sString & grdList.Cell(4, i).Text & "~"
                sString = sString & grdList.Column(i).Width & "|"
            Next i

            ' A positive record number updates the open record in place. Zero inserts a new one,
            ' and the reload below then recovers its record number.
            If lUDListrec > 0 Then
                oDA1 = New DORLERABase
                ' Title and details pass through twinapostrophes before being placed between
                ' single quotes in the SQL text.
                oDA1.SQL = "Update [UDLists] Set [Title] = '" & twinapostrophes(txtListtitle.Text) & "', [Details] = '" & twinapostrophes(sString) & "' where [ID] = " & lUDListrec
                oDA1.InitialiseCommand()
                oDA1.ExecuteStoredProcedure()
                oDA1.Dispose()
            Else
                oDA2 = New DORLERABase
                oDA2.SQL = "Insert into [UDLists] ([Title],[Details]) Values ('" & twinapostrophes(txtListtitle.Text) & "','" & twinapostrophes(sString) & "')"
                oDA2.InitialiseCommand()
                oDA2.ExecuteStoredProcedure()
                oDA2.Dispose()
            End If

            load_udlists()

            ' After an insert and the reload, the record number is found again by title: the new
            ' list has the highest ID of that title. An update keeps its record number.
            If lUDListrec = 0 Then
                For i = 0 To grdUDLists.Rows - 1
                    If grdUDLists.Cell(i, 1).Text = txtListtitle.Text And Val(grdUDLists.Cell(i, 0).Text) > lUDListrec Then
                        lUDListrec = Val(grdUDLists.Cell(i, 0).Text)
                    End If
                Next i
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the selected list through generate_UDList, but only when a list title is present.
    ''' </summary>
    Private Sub cmdGenerate_Click(sender As Object, e As EventArgs) Handles cmdGenerate.Click
        If lUDListrec > -1 And txtListtitle.Text <> "" Then
            generate_UDList(0)
        Else
            MsgBox("No list selected")
        End If
    End Sub


End Class
