Imports System.IO

''' <summary>
''' Checks how the report card is kept in data.utg in the working folder. Closing the window writes
''' the file and keeps the previous save as data.utg.bak, and the next start reads it back into the
''' same tables and figures. A file that cannot be read is reported, replaced in memory by an empty
''' report card, and left untouched on close. Archiving moves the file into an Archive folder and
''' empties the tables, and closing with no courses removes the file.
''' </summary>
Public Class FileTests

    ''' <summary>
    ''' Joins every statistic label and the status bar into one string, so a whole view can be
    ''' compared before and after a reload.
    ''' </summary>
    Private Shared Function Figures(ByVal s As Session) As String
        Dim m As MelteTec = s.Main
        Return String.Join("|", m.LblGrpYourStat1b.Text, m.LblGrpYourStat2b.Text, m.LblGrpYourStat3b.Text, m.LblGrpYourStat4b.Text,
                           m.LblGrpClassStat1b.Text, m.LblGrpClassStat2b.Text, m.LblGrpClassStat3b.Text, m.LblGrpClassStat4b.Text, m.LblStatus.Text)
    End Function

    <Fact>
    Public Sub CloseSavesAndTheNextStartReadsItBack()
        Using s As New Session
            s.EnterTwoRecords()
            s.Main.BtnBackMain.PerformClick()
            Dim before As String = Figures(s)
            s.Main.Close()
            Assert.True(File.Exists("data.utg"))
            ' The first save in an empty folder has no earlier file to keep, so no backup is made.
            Assert.False(File.Exists("data.utg.bak"))
            Dim firstSave As String = File.ReadAllText("data.utg")

            s.Start()
            Dim tables As DataTableCollection = s.Shown.DataSet.Tables
            Assert.Equal({"Report Card:", "MAT101 - Calculus", "ENG - English"}, tables.Cast(Of DataTable).Select(Function(t) t.TableName))
            Assert.Equal({"MAT101", "ENG"}, s.Shown.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Code"))))
            Assert.Equal({"A1", "A2"}, tables(1).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
            Assert.Equal(0, tables(2).Rows.Count)
            Assert.Equal(before, Figures(s))

            s.Main.Close()
            ' The second close turns the first save into the backup before writing the new one.
            Assert.Equal(firstSave, File.ReadAllText("data.utg.bak"))
        End Using
    End Sub

    <Fact>
    Public Sub DamagedFileIsReportedAndNeitherFileIsOverwritten()
        Using s As New Session
            File.WriteAllText("data.utg", "<MyDataSet><broken")
            File.WriteAllText("data.utg.bak", "last good")
            s.Start()
            Assert.StartsWith("Error reading 'data.utg'.", s.Said(0))
            Assert.Equal("Report Card:", s.Shown.TableName)
            ' The fallback report card still has all ten course columns.
            Assert.Equal(10, s.Shown.Columns.Count)

            s.Main.Close()
            Assert.Equal("<MyDataSet><broken", File.ReadAllText("data.utg"))
            Assert.Equal("last good", File.ReadAllText("data.utg.bak"))
        End Using
    End Sub

    <Fact>
    Public Sub ArchiveMovesDataUtgAwayAndEmptiesTheTables()
        Using s As New Session
            s.EnterTwoRecords()
            s.Main.BtnBackMain.PerformClick()
            s.Main.Close()
            Dim saved As String = File.ReadAllText("data.utg")

            s.Start()
            s.Main.ChkMainUnlock.Checked = True
            Assert.True(s.Main.BtnArchive.Visible)
            s.Main.BtnArchive.PerformClick()
            Assert.StartsWith("Are you sure you want to remove all records?", s.Said.Single())
            Dim today As Date = Date.Today
            ' The archive copy is named after today's month, day and year joined by hyphens, with
            ' no zero padding, since the numbers are concatenated as integers.
            Assert.Equal(saved, File.ReadAllText(Path.Combine("Archive", "data(" & today.Month & "-" & today.Day & "-" & today.Year & ").utg")))
            Assert.False(File.Exists("data.utg"))
            Assert.Equal(0, s.Shown.Rows.Count)
            ' After the archive only the report card table is left; the course tables go with
            ' their rows.
            Assert.Equal(1, s.Shown.DataSet.Tables.Count)

            ' A course added after the archive keeps its own table through a save.
            s.Course("PHY", "Physics")
            s.Main.Close()
            s.Start()
            Assert.Equal({"Report Card:", "PHY - Physics"}, s.Shown.DataSet.Tables.Cast(Of DataTable).Select(Function(t) t.TableName))
            Assert.Equal(0, s.Shown.DataSet.Tables(1).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NoCoursesLeftDeletesDataUtgOnClose()
        Using s As New Session
            s.Start()
            s.Course("MAT101", "Calculus")
            s.Main.Close()
            Assert.True(File.Exists("data.utg"))

            s.Start()
            s.Main.ChkMainUnlock.Checked = True
            ' Removing the last course leaves nothing to save, so the close deletes the old file
            ' rather than writing an empty one.
            s.PressDelete(0)
            s.Main.Close()
            Assert.False(File.Exists("data.utg"))
        End Using
    End Sub

End Class
