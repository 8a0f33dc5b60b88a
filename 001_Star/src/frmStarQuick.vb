Public Class frmStarQuick

    ''' <summary>
    ''' Works out the year's average credits per student as the outcomes report does (A or M in a unit of a
    ''' Star course, Type 0, that the student is enrolled in earns the unit's credits), keeps it in "Avcreds"
    ''' and puts it on the main window's button.
    ''' </summary>
    Private Sub frmStarQuick_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dt As New DataTable, dtStudents As New DataTable
        Dim lCredits As Long, sAvcreds As String
        Dim dba As New DORLERABase
        dba.OpenConnection()
        dba.SQL = "SELECT DISTINCT Results.Result, Results.[Student ID], [Course units].[Course ID], [Course units].[Code], [Course units].[Credits] " _
            & "FROM (([Courses] INNER JOIN [Course units] ON [Courses].[Code] = [Course units].[Course ID]) " _
            & "INNER JOIN [Student courses] ON [Course units].[Course ID] = [Student courses].[Course ID]) " _
            & "INNER JOIN [Results] ON ([Student courses].[Student ID] = Results.[Student ID]) AND ([Course units].[Code] = Results.[Code]) " _
            & "WHERE [Courses].[Type] = 0 AND (Results.Result = 'A' OR Results.Result = 'M')"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        dba.FillDataTable(dt)
        dba.Dispose()
        For Each dr As DataRow In dt.Rows
            lCredits = lCredits + Val("" & dr(4))
        Next
        dba = New DORLERABase
        dba.OpenConnection()
        dba.SQL = "SELECT DISTINCT [Student courses].[Student ID] FROM [Student courses] INNER JOIN [Courses] ON [Student courses].[Course ID] = [Courses].[Code] WHERE [Courses].[Type] = 0"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        dba.FillDataTable(dtStudents)
        dba.Dispose()
        If dtStudents.Rows.Count = 0 Then
            sAvcreds = "0.0"
        Else
            sAvcreds = Format(lCredits / dtStudents.Rows.Count, "0.0")
        End If
        lblResults.Text = "Students in Star courses : " & dtStudents.Rows.Count & vbCrLf & vbCrLf _
            & "Credits achieved : " & lCredits & vbCrLf & vbCrLf & "Average credits per student : " & sAvcreds
        save_default("Avcreds", sAvcreds)
        frmStarMain.cmdQuick.Text = "Average Creds " & Format(Val(sAvcreds), "###.#")
    End Sub
End Class
