' Copies the main Access database to and from a backup location, and compacts it in place. The
' copy page calls update_labels to show name, date and size of both files, and the restore button
' is enabled only when a backup file exists. Compacting runs as a chain: cmdCompactRepair_Click
' copies the database into the backup folder and starts Timer2, and one shared tick handler
' performs each later step, then enables the next timer. sCopy and sCompacted carry the paths
' between those steps. A failure at any step shows Label48 and re-enables the compact button.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmStarUtilities
    Inherits System.Windows.Forms.Form

    Private Sub update_labels()
        Dim s As String
        'update labels with path and dates etc
        s = frmStarMain.lblYear.Text
        ' If the value from sRight(s, 4) is above 2000, for example 2023, sFilename becomes
        ' "star2023.mdb"; otherwise sFilename keeps whatever value it already had.
        If Val(sRight(s, 4)) > 2000 Then
            sFilename = "star" & sRight(s, 4) & ".mdb"
            lblFile1.Text = "File : " & sFilename
        End If
        s = FileDateTime(dbname)
        lblDT1.Text = "Date and time : " & s
        s = Str(FileLen(dbname))
        ' FileLen gives bytes, and dividing by 1,000,000 with "#.##" turns 12,345,678 into
        ' "12.35mb"; under one megabyte there is no leading zero, so 500,000 shows ".5mb".
        lblSize1.Text = "Size : " & Format((Val(s) / 1000000), "#.##") & "mb"

        ' The backup side is refreshed only after a destination has been chosen, which replaces
        ' the prompt text in Label54.
        If Label54.Text <> "Click here to select 'other' location" Then
            'file deliberately not copied (drop down and back to select path)
            If Dir(sDest & "\" & sFilename) <> "" Then
                lblFile2.Text = "File : " & sFilename
                cmdCopybtoa.Enabled = True
                s = FileDateTime(sDest & "\" & sFilename)
                lblDT2.Text = "Date and time : " & s
                s = Str(FileLen(sDest & "\" & sFilename))
                lblSize2.Text = "Size : " & Format((Val(s) / 1000000), "#.##") & "mb"
            Else
                cmdCopybtoa.Enabled = False
                lblFile2.Text = "File : "
                lblDT2.Text = "Date and time : "
                lblSize2.Text = "Size : "
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set by cmdCompactRepair_Click and read by the tick handler, so they must be filled before
    ''' Timer2 first fires.
    ''' </summary>
    Private sCopy, sCompacted As String

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        clear_buttons()
        TabControl1.Visible = True
        cmdCopy.Image = picStars.Image
        cmdCopy.ForeColor = Color.White
        TabControl1.SelectedIndex = 7
        update_labels()
    End Sub

    Private Sub cmdCompact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompact.Click
        clear_buttons()
        TabControl1.Visible = True
        cmdCompact.Image = picStars.Image
        cmdCompact.ForeColor = Color.White
        TabControl1.SelectedIndex = 6
        ' Hides every progress label so a new compact run starts with none of the previous run's
        ' steps showing.
        For Each oLabel As Label In {Label40, Label41, Label42, Label43, Label44, Label45, Label46, Label47, Label48}
            oLabel.Visible = False
        Next
    End Sub

    Private Sub cmdCompactRepair_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompactRepair.Click
        ' Step 1, a copy in \backup; Timer2-4 then take steps 2-4 one after the other
        cmdCompact_Click(eventSender, eventArgs)
        ' Kept disabled while the timer chain is pending, so a second run cannot start; the last
        ' step or any Catch enables it again.
        cmdCompactRepair.Enabled = False
        ' Dir(dbname) returns only the file name, so both paths end up in the backup folder:
        ' star2023.mdb gives backup\star2023.mdb and backup\compacted star2023.mdb.
        sCopy = sApppath & "\backup\" & Dir(dbname)
        sCompacted = sApppath & "\backup\compacted " & Dir(dbname)
        Label41.Text = Format((FileLen(dbname) / 1000000), "#.##") & "mb"
        Label43.Visible = True
        Label41.Visible = True
        Try
            ' If this copy fails, Timer2 is never started, so the live database is left untouched.
            FileCopy(dbname, sCopy)
            Label47.Visible = True
            Timer2.Enabled = True
        Catch
            Label48.Visible = True
            cmdCompactRepair.Enabled = True
        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick, Timer3.Tick, Timer4.Tick
        ' 2. compact the copy, 3. delete the original, 4. rename the compacted copy to the original
        eventSender.Enabled = False
        Try
            If eventSender Is Timer2 Then
                ' Jet's CompactDatabase will not write over an existing file, so a compacted file
                ' left by an earlier run is deleted first.
                If Dir(sCompacted) <> "" Then Kill(sCompacted)
                Dim oJet As New JRO.JetEngine
                ' The backup copy is compacted, not the live file, so the original is still intact
                ' if this step throws.
                oJet.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sCopy, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sCompacted)
                Label42.Visible = True
                Timer3.Enabled = True
            ElseIf eventSender Is Timer3 Then
                ' The original is deleted only after the compacted file exists; if this fails,
                ' Timer4 is not started and the compacted file stays in backup.
                Kill(dbname)
                Label45.Visible = True
                Timer4.Enabled = True
            Else
                ' The compacted file is moved to the original path, and the uncompacted copy stays
                ' at sCopy. Label40 then shows the new size beside the old size in Label41.
                Rename(sCompacted, dbname)
                Label46.Visible = True
                Label40.Text = Format((FileLen(dbname) / 1000000), "#.##") & "mb"
                Label44.Visible = True
                Label40.Visible = True
                cmdCompactRepair.Enabled = True
            End If
        Catch
            Label48.Visible = True
            cmdCompactRepair.Enabled = True
        End Try
    End Sub

    Private Sub cmdCopyatob_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyatob.Click
        Dim g As Short
        lblCopying.Visible = True
        Me.Cursor = Cursors.WaitCursor
        ' FileCopy overwrites the backup file. If it throws, the error is shown and the wait
        ' cursor and copying label are cleared.
        Try
            ' The target name comes from sFilename, which update_labels sets from the year label.
            FileCopy(dbname, sDest & "\" & sFilename)
            Me.Cursor = Cursors.Arrow
            lblCopying.Visible = False
            g = MsgBox("File copied")
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            lblCopying.Visible = False
            g = MsgBox(ex.Message)
        End Try
        ' Refreshing the labels picks up the new backup file, which also enables the restore
        ' button.
        update_labels()
    End Sub

    Private Sub cmdCopybtoa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopybtoa.Click
        'this is a copy from backup location to main one (for use when locked etc)
        Dim g As Integer

        g = MsgBox("Are you SURE that you wish to replace your main database (" & sFilename & ") with the one in " & sDest, MsgBoxStyle.YesNo)
        If g = MsgBoxResult.Yes Then
            lblCopying.Visible = True
            Me.Cursor = Cursors.WaitCursor
            Try
                ' This overwrites the live database with the backup copy, and only runs after the
                ' user answers Yes.
                FileCopy(sDest & "\" & sFilename, dbname)
                Me.Cursor = Cursors.Arrow
                lblCopying.Visible = False
                MsgBox("File copied")
            Catch ex As Exception
                Me.Cursor = Cursors.Arrow
                lblCopying.Visible = False
                MsgBox(ex.Message)
            End Try
            update_labels()
        End If
    End Sub

    Private Sub Label1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub optRetainall_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRetainall.CheckedChanged

    End Sub

    Private Sub optDeletestandards_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDeletestandards.CheckedChanged

    End Sub

    Private Sub optRemoveall_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRemoveall.CheckedChanged

    End Sub

    Private Sub chkUpdatestandards_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUpdatestandards.CheckedChanged

    End Sub

    Private Sub gbox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gbox1.Enter

    End Sub

    Private Sub chkIgnore_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIgnore.CheckedChanged
        ' Saved as "1" or "0" on every change; unlike chkYears, there is no bSetting check.
        If chkIgnore.Checked = True Then
            save_default("Exclusions", "1")
        Else
            save_default("Exclusions", "0")
        End If
    End Sub

    Private Sub chkYears_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkYears.CheckedChanged
        ' When bSetting is true, the change is not saved as a default.
        If bSetting Then Exit Sub
        If chkYears.Checked = True Then
            save_default("Import years", "1")
        Else
            save_default("Import years", "0")
        End If
    End Sub
End Class
