''' <summary>
''' Checks the report card of courses through a Session that drives the real main window. Each added
''' row becomes a named course table, and blank cells are reported and replaced. Renames and
''' deletions carry over to both the tables and the grid styles. Lock state, colours and window size
''' change what is drawn. Every test starts MelteTec fresh in its own folder, so no data file exists
''' and the report card opens in edit mode, and message box texts land in Said and are answered with
''' Answer.
''' </summary>
Public Class CourseTests

    <Fact>
    Public Sub AddingACourseMakesItsTableWithTheNextNS()
        Using s As New Session
            s.Start()
            ' Each course table is named "code - name" and given the next number as its namespace,
            ' so MAT101 gets 1 and ENG gets 2; a course added without a website gets "None".
            s.Course("MAT101", "Calculus", "http://localhost/mat101")
            Dim english As DataRow = s.Course("ENG", "English")

            Dim tables As DataTableCollection = s.Shown.DataSet.Tables
            Assert.Equal({"Report Card:", "MAT101 - Calculus", "ENG - English"}, tables.Cast(Of DataTable).Select(Function(t) t.TableName))
            Assert.Equal({"1", "2"}, {tables(1).Namespace, tables(2).Namespace})
            Assert.Equal(2, english("NS"))
            Assert.Equal("None", english("Website"))
            Assert.Empty(s.Said)
        End Using
    End Sub

    <Fact>
    Public Sub BlankCodeOrNameIsReportedAndGetsAPlaceholder()
        Using s As New Session
            s.Start()
            ' A missing code is stored as N/A followed by a number, here 0, while a missing name
            ' is plain N/A and also shows up in the table name.
            Dim noCode As DataRow = s.Course(Nothing, "Calculus")
            Assert.Equal({"You must provide a course code."}, s.Said)
            Assert.Equal("N/A0", noCode("Code"))

            s.Said.Clear()
            Dim noName As DataRow = s.Course("ENG", "")
            Assert.Equal({"You must provide a course name."}, s.Said)
            Assert.Equal("N/A", noName("Name"))
            Assert.Equal("ENG - N/A", s.Shown.DataSet.Tables(2).TableName)
        End Using
    End Sub

    <Fact>
    Public Sub RenamingACourseRenamesItsTableAndStyle()
        Using s As New Session
            s.Start()
            Dim course As DataRow = s.Course("MAT101", "Calculus")
            s.Course("PHY", "Physics")
            ' Changing the Name cell is enough for the table to be renamed; no further call is
            ' made.
            course("Name") = "Algebra"
            Assert.Equal("MAT101 - Algebra", s.Shown.DataSet.Tables(1).TableName)

            ' After a course is deleted, each other course keeps its own style.
            Dim english As DataRow = s.Course("ENG", "English")
            ' Deleting MAT101 moves PHY and ENG up one row, yet the rename of ENG below must reach
            ' ENG's own style and leave PHY's alone.
            s.PressDelete(0)
            english("Name") = "Literature"
            Assert.Equal({"Report Card:", "PHY - Physics", "ENG - Literature"}, s.Grid.TableStyles.Cast(Of DataGridTableStyle).Select(Function(t) t.MappingName))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteKeyAsksAndYesRemovesTheCourseAndItsTable()
        Using s As New Session
            s.EnterTwoRecords()
            s.Main.BtnBackMain.PerformClick()
            s.Main.ChkMainUnlock.Checked = True
            ' 73.33 is MAT101's weighted mark from its two records: (80×20 + 60×10) / 30.
            Assert.StartsWith("Average Mark: 73.33", s.Main.LblStatus.Text)

            ' A Delete while a cell is being edited asks nothing and keeps every row.
            s.ClickCell(0, 0)
            s.PressDelete()
            Assert.Empty(s.Said)
            Assert.Equal(2, s.Shown.Rows.Count)

            s.Answer = "No"
            ' PressDelete returns True once the key was handled, even though answering No leaves
            ' both rows and all three tables in place.
            Assert.True(s.PressDelete(0))
            Assert.Equal({"Are you sure you want to delete the selected row(s)?"}, s.Said)
            Assert.Equal(2, s.Shown.Rows.Count)
            Assert.Equal(3, s.Shown.DataSet.Tables.Count)

            s.Answer = "Yes"
            ' With MAT101 gone, ENG moves to row 0 and keeps its table; ENG has no records, so the
            ' average has nothing to work from and reads N/A.
            s.PressDelete(0)
            Assert.Equal("ENG", s.Shown.Rows(0)("Code"))
            Assert.Equal({"Report Card:", "ENG - English"}, s.Shown.DataSet.Tables.Cast(Of DataTable).Select(Function(t) t.TableName))
            Assert.Equal("Average Mark: N/A             ", s.Main.LblStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LockedModeShowsTheFiguresAndEditModeHidesThem()
        Using s As New Session
            s.Start()
            Dim columns As GridColumnStylesCollection = s.Grid.TableStyles(0).GridColumnStyles
            ' These six columns are worked out from records, so edit mode hides them at width zero
            ' and locked mode shows them.
            Dim figures As String() = {"% Mark", "Grade", "GPA", "% Completed", "# Records", "% Class Avg"}
            Assert.All(figures, Sub(c) Assert.Equal(0, columns(c).Width))
            Assert.False(s.Main.GrpYourStat.Visible OrElse s.Main.GrpClassStat.Visible OrElse s.Main.BtnArchive.Visible)

            ' Unchecking the box locks the report card: the figures and both statistic groups
            ' appear, the grid turns read-only and the caption changes.
            s.Main.ChkMainUnlock.Checked = False
            Assert.All(figures, Sub(c) Assert.True(columns(c).Width > 0))
            Assert.True(s.Main.GrpYourStat.Visible AndAlso s.Main.GrpClassStat.Visible)
            Assert.True(s.Grid.ReadOnly)
            Assert.Equal("Report Card:", s.Grid.CaptionText)

            s.Main.ChkMainUnlock.Checked = True
            Assert.Equal(0, columns("% Mark").Width)
            Assert.False(s.Grid.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingAWebsiteInLockedMode()
        Using s As New Session
            s.Start()
            s.Course("MAT101", "Calculus")
            s.Course("ENG", "English", "http://localhost/english")
            s.Main.ChkMainUnlock.Checked = False

            ' Column 8 is Website; MAT101 was stored with "None", so a click on it explains how to
            ' add one instead of opening anything.
            s.ClickCell(0, 8)
            Assert.Equal({"You have not entered a website for this course. To enter a website, go into EDIT mode."}, s.Said)
            ' Process.Start of an address fails inside this machine's Mono.
            s.Said.Clear()
            ' ENG's address cannot be opened in this environment, so the click gives the
            ' invalid-address message.
            s.ClickCell(1, 8)
            Assert.Equal({"Invalid website address. Please go into Edit mode and correct the link"}, s.Said)
        End Using
    End Sub

    <Fact>
    Public Sub ColoursShadeTheMarksAndFlagCoursesWithNoRecords()
        Using s As New Session
            s.Start()
            s.Course("MAT101", "Calculus")
            s.Course("PHY", "Physics")
            s.Course("ENG", "English")
            ' Each pair is a row and a mark out of 10: MAT101 gets 8 (80%) and PHY gets 3 (30%),
            ' while ENG gets no record.
            For Each course As Object() In {New Object() {0, 8}, New Object() {1, 3}}
                s.Grid.CurrentRowIndex = course(0)
                s.Main.BtnToCourse.PerformClick()
                s.Record("A1", course(1), 10, 20)
                s.Main.BtnBackMain.PerformClick()
            Next

            Dim picture As Bitmap = s.Picture()
            Dim rightEdge = Function(row As Integer, column As Integer)
                                Dim cell As Rectangle = s.Grid.GetCellBounds(row, column)
                                ' Sampling three pixels in from the right edge at mid-height reads
                                ' the cell's background rather than its text.
                                Return picture.GetPixel(cell.Right - 3, cell.Top + cell.Height \ 2)
                            End Function
            ' Column 2 is % Mark: 80% is shaded green, 30% yellow, and ENG, with no records, red.
            Dim green As Color = rightEdge(0, 2), yellow As Color = rightEdge(1, 2), red As Color = rightEdge(2, 2)
            Assert.True(green.G > 100 AndAlso green.R < 60 AndAlso green.B < 60, green.ToString())
            Assert.True(yellow.R > 200 AndAlso yellow.G > 200 AndAlso yellow.B < 60, yellow.ToString())
            Assert.True(red.R > 200 AndAlso red.G < 60 AndAlso red.B < 60, red.ToString())
            ' Column 6 is # Records, which turns red only for the course that has none.
            Assert.Equal(red, rightEdge(2, 6))
            Assert.NotEqual(red, rightEdge(0, 6))

            Dim code As Rectangle = s.Grid.GetCellBounds(0, 0)
            Dim bluePixels As Integer = 0
            ' Some pixel of the Code cell must be strongly blue, which plain black-on-white
            ' drawing would not give.
            For x As Integer = code.Left To code.Right - 1
                For y As Integer = code.Top To code.Bottom - 1
                    Dim pixel As Color = picture.GetPixel(x, y)
                    If pixel.B > 150 AndAlso pixel.R < 80 AndAlso pixel.G < 80 Then bluePixels += 1
                Next
            Next
            Assert.True(bluePixels > 0)
        End Using
    End Sub

    <Fact>
    Public Sub ResizingTheWindowResizesTheGrid()
        Using s As New Session
            s.Start()
            s.Main.Size = New Size(800, 600)
            Assert.Equal(New Size(736, 411), s.Grid.Size)
        End Using
    End Sub

End Class
