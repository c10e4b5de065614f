''' <summary>
''' Checks a course's records and the figures worked out from them. It covers opening a course from
''' the report card, placeholders for blank or zero cells, and deletion. It also covers the overall
''' figures, and the Forecast and Target dialogs fed from them. Most tests start from
''' EnterTwoRecords, which gives MAT101 the records 8/10 at weight 20 with class average 70 and 6/10
''' at weight 10, and leaves ENG empty.
''' </summary>
Public Class RecordTests

    ''' <summary>
    ''' Returns the seven labels of the two statistic groups, in the order the asserts below index
    ''' them.
    ''' </summary>
    Private Shared Function CourseFigures(ByVal m As MelteTec) As String()
        Return {m.LblGrpYourStat1b.Text, m.LblGrpYourStat2b.Text, m.LblGrpYourStat3b.Text, m.LblGrpYourStat4b.Text,
                m.LblGrpClassStat1b.Text, m.LblGrpClassStat2b.Text, m.LblGrpClassStat3b.Text}
    End Function

    <Fact>
    Public Sub CourseButtonOrCodeClickOpensTheCourse()
        Using s As New Session
            s.Start()
            s.Course("MAT101", "Calculus")
            s.Course("ENG", "English")
            s.Grid.CurrentRowIndex = 1
            s.Main.BtnToCourse.PerformClick()
            Assert.Same(s.Shown.DataSet.Tables("ENG - English"), s.Shown)
            Assert.Equal("ENG - English", s.Grid.CaptionText)
            Assert.True(s.Main.BtnForecast.Visible AndAlso s.Main.BtnTarget.Visible AndAlso s.Main.BtnBackMain.Visible)

            s.Main.BtnBackMain.PerformClick()
            ' Clicking a course's Code cell opens that course's table, just as the course button
            ' does.
            s.ClickCell(0, 0)
            Assert.Equal("MAT101 - Calculus", s.Grid.CaptionText)
            Assert.Equal(0, s.Shown.Rows.Count)
            ' The grid shows a row for a new record, although the report card was locked.
            Dim newRecord As Rectangle = s.Grid.GetCellBounds(0, 0)
            Assert.Equal(Color.White.ToArgb(), s.Picture().GetPixel(newRecord.Right - 3, newRecord.Top + 3).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub RecordsGiveTheCourseFiguresAndItsReportCardRow()
        Using s As New Session
            s.EnterTwoRecords()
            ' Each % Mark is the mark over its out-of value: 8/10 gives 80 and 6/10 gives 60.
            Assert.Equal({80.0F, 60.0F}, s.Shown.Rows.Cast(Of DataRow).Select(Function(r) CSng(r("% Mark"))))
            Dim figures As String() = CourseFigures(s.Main)
            ' The course mark weights each % Mark: (80×20 + 60×10) / 30 = 73.33; % Completed is
            ' the sum of the weights, 30, and the class average of 70 comes from A1 alone.
            Assert.Equal(73.333, CSng(figures(0)), 2)
            Assert.Equal({"B", "3", "10", "70", "2", "30"}, figures.Skip(1))

            ' The same figures are written back into MAT101's row of the report card.
            Dim course As DataRow = s.Shown.DataSet.Tables(0).Rows(0)
            Assert.Equal(73.333, CSng(course("% Mark")), 2)
            Assert.Equal({"B", "3", "30", "2", "70"}, {"Grade", "GPA", "% Completed", "# Records", "% Class Avg"}.Select(Function(c) CStr(course(c))))
            Assert.Empty(s.Said)
        End Using
    End Sub

    <Fact>
    Public Sub BlankCellsAreReportedAndGetPlaceholders()
        Using s As New Session
            s.EnterTwoRecords()
            Dim before As String() = CourseFigures(s.Main)
            Dim blank As DataRow = s.Record(Nothing, Nothing, Nothing, Nothing)
            Assert.Equal({"You must enter a mark.", "You must enter what your mark is out of.", "You must enter the assignment/test's weight.", "You must enter an assignment/test name."}, s.Said)
            ' Blank cells are filled per column: the mark with 0, and the out-of, weight and class
            ' average with -1; the name starts with N/A.
            Assert.Equal({"0", "-1", "-1", "-1"}, {1, 2, 4, 5}.Select(Function(c) CStr(blank(c))))
            Assert.StartsWith("N/A", CStr(blank(0)))
            Assert.Equal(Date.Today, blank("Date Added"))

            s.Said.Clear()
            ' An out-of value of zero would leave the mark undefined, so it is reported and stored
            ' as -1, like a blank.
            Dim outOfZero As DataRow = s.Record("A4", 5, 0, 10)
            Assert.Equal({"Your mark cannot be out of zero."}, s.Said)
            Assert.Equal(-1.0F, outOfZero("Out Of"))
            ' Records with a placeholder are left out of the figures.
            Assert.Equal(before.Take(5), CourseFigures(s.Main).Take(5))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingARecordWorksTheFiguresOutAgain()
        Using s As New Session
            s.EnterTwoRecords()
            s.PressDelete(1)
            Assert.Equal({"Are you sure you want to delete the selected row(s)?"}, s.Said)
            ' With A2 deleted only A1 is left: 80% gives A- and 3.7, with 20 completed and one
            ' record.
            Assert.Equal({"80", "A-", "3.7", "0", "70", "1", "20"}, CourseFigures(s.Main))
            Assert.Equal(80.0F, s.Shown.DataSet.Tables(0).Rows(0)("% Mark"))
        End Using
    End Sub

    <Fact>
    Public Sub BackToTheReportCardShowsTheOverallFigures()
        Using s As New Session
            s.EnterTwoRecords()
            s.Main.BtnBackMain.PerformClick()
            s.Grid.CurrentRowIndex = 1
            s.Main.BtnToCourse.PerformClick()
            s.Record("E1", 9, 10, 50)
            s.Main.BtnBackMain.PerformClick()

            Dim m As MelteTec = s.Main
            Assert.Same(s.Shown.DataSet.Tables(0), s.Shown)
            Assert.False(m.ChkMainUnlock.Checked)
            ' The overall figures cover both courses: 81.667 is the plain mean of 73.33 and ENG's
            ' 90, while 83.75 weights each course by its completion, (73.33×30 + 90×50) / 80.
            Assert.Equal(81.667, CSng(m.LblGrpYourStat1b.Text), 2)
            Assert.Equal("83.75", m.LblGrpYourStat2b.Text)
            ' 1.5 is the mean record count, (2+1)/2, and 40 is the mean completion, (30+50)/2.
            Assert.Equal({"A-", "3.5", "70", "26.25", "1.5", "40"}, {m.LblGrpYourStat3b.Text, m.LblGrpYourStat4b.Text, m.LblGrpClassStat1b.Text, m.LblGrpClassStat2b.Text, m.LblGrpClassStat3b.Text, m.LblGrpClassStat4b.Text})
            Assert.Equal("Average Mark: " & m.LblGrpYourStat1b.Text & "             ", m.LblStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ForecastAndTargetOpenWithTheCourseFigures()
        Using s As New Session
            s.EnterTwoRecords()
            s.Main.BtnForecast.PerformClick()
            Dim forecast As Forecast = CType(s.Dialog, Forecast)
            ' Both dialogs receive the course mark and the weight still to complete, 100 − 30 =
            ' 70.
            Assert.Equal(73.333, CSng(forecast.LblCurMark.Text.TrimEnd("%"c)), 2)
            Assert.Equal("70", forecast.TxtPreWt.Text)
            ' Ok fades the dialog out, disposes it and gives the main window back.
            Assert.True(forecast.IsDisposed AndAlso s.Main.Enabled)

            s.Main.BtnTarget.PerformClick()
            Dim target As Target = CType(s.Dialog, Target)
            Assert.Equal(73.333, CSng(target.TxtTarMark.Text), 2)
            Assert.Equal("70", target.TxtTarWt.Text)
            Assert.True(target.IsDisposed AndAlso s.Main.Enabled)
        End Using
    End Sub

End Class
