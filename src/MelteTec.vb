' Runs a grade-tracking window that keeps a report card of courses in one DataTable and each
' course's assignments in a further DataTable of the same DataSet, all read from and written to
' the XML file data.utg. A report card row and its course table are linked by the integer in the
' NS column, which is stored as the course table's Namespace; the table's name is built from the
' course code and name. Row events on both kinds of table check input and recompute statistics:
' changes in a course table roll up into its report card row through CrsGrpStatUpdate, and report
' card changes refresh the overall figures. One grid shows either the report card, in a locked
' view mode or an unlocked edit mode, or a single course table, and IsMainTable records which. On
' close the dataset is saved, with placeholder rows keeping empty course tables in the file, and
' on load those placeholder rows are removed again.
Imports System.IO

''' <summary>
''' The form owns the dataset, the grid and every handler. The statistics routines read values
''' through DataGrid.Item rather than from the tables, so their results depend on which table the
''' grid is bound to when they are called.
''' </summary>
Public Class MelteTec

#Region "Member Variables"
    ' Constants
    Public Const VERSION As String = "2.0"

    ' Table
    ' IsMainLock = true -> only description is shown
    ' IsMainLock = false -> description & data are shown
    Private IsMainLock As Boolean
    ''' <summary>
    ''' True while the grid is bound to MainTable and False while a course table is shown;
    ''' RowChanged, RowDeleting and the cell and mouse handlers choose their branch by it.
    ''' </summary>
    Private IsMainTable As Boolean
    ''' <summary>
    ''' MainTable is Tables(0) of MyDataSet. Course tables follow at index 1 and up, and several
    ''' loops expect them in the same order as the report card rows.
    ''' </summary>
    Private MainTable As DataTable
    Private MyDataSet As DataSet
    Private DataGrid As DataGridCustom
    ''' <summary>
    ''' Set when reading the file, opening a course or archiving fails. On close it keeps
    ''' data.utg.bak from being overwritten and keeps data.utg from being deleted.
    ''' </summary>
    Private StartWithError As Boolean = False

    ' Column #'s and names for main table
    Private Const COL_CODE As Integer = 0
    ''' <summary>
    ''' These indexes must match the order in which Load adds the report card columns. They serve
    ''' both as DataRow column indexes and as positions in the grid's column styles.
    ''' </summary>
    Private Const COL_NAME As Integer = 1
    Private Const COL_MARK As Integer = 2
    Private Const COL_GRADE As Integer = 3
    Private Const COL_GPA As Integer = 4
    Private Const COL_COMP As Integer = 5
    Private Const COL_REC As Integer = 6
    Private Const COL_CLSMARK As Integer = 7
    Private Const COL_WEBSITE As Integer = 8
    ''' <summary>
    ''' NS holds the integer that ties a report card row to the course table whose Namespace has the
    ''' same value; it is unique and hidden by a zero width.
    ''' </summary>
    Private Const COL_NS As Integer = 9

    ' Column widths for main table
    Private Const COLW_CODE As Integer = 80
    ''' <summary>
    ''' Load sets only the code, website and NS widths. LockMain and UnLockMain apply the remaining
    ''' widths, and set some of them to zero to hide columns in each mode.
    ''' </summary>
    Private Const COLW_NAME As Integer = 200
    Private Const COLW_MARK As Integer = 57
    Private Const COLW_GRADE As Integer = 45
    Private Const COLW_GPA As Integer = 37
    Private Const COLW_COMP As Integer = 90
    Private Const COLW_REC As Integer = 70
    Private Const COLW_CLSMARK As Integer = 85
    Private Const COLW_WEBSITE As Integer = 250
    Private Const COLW_NS As Integer = 0

    ' Column #'s and names for course table
    Private Const CCOL_NAME As Integer = 0
    ''' <summary>
    ''' These indexes must match the column order in AddCourseTable. The % Mark column at CCOL_MARK
    ''' is computed from Mark and Out Of, and the grid keeps it read-only.
    ''' </summary>
    Private Const CCOL_NMARK As Integer = 1
    Private Const CCOL_DMARK As Integer = 2
    Private Const CCOL_MARK As Integer = 3
    Private Const CCOL_WEIGHT As Integer = 4
    Private Const CCOL_CLSMARK As Integer = 5
    Private Const CCOL_DATE As Integer = 6

    ' Column widths for course table
    Private Const CCOLW_NAME As Integer = 150
    Private Const CCOLW_NMARK As Integer = 40
    Private Const CCOLW_DMARK As Integer = 50
    Private Const CCOLW_MARK As Integer = 57
    Private Const CCOLW_WEIGHT As Integer = 70
    Private Const CCOLW_CLSMARK As Integer = 85
    Private Const CCOLW_DATE As Integer = 80

    ' Temp variables for Forecast and Target
    Private CMark As Single = 0
    ''' <summary>
    ''' CrsGrpStatUpdate fills these four values for the course last shown, and the Forecast and
    ''' Target dialogs receive them. They are reset to zero when no valid course mark exists.
    ''' </summary>
    Private CWt As Single = 0
    Private CAvgMark As Single = 0
    Private CNumCrs As Integer = 0
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Win32 call. Passing -1 for both sizes asks Windows to trim the process working set, moving
    ''' whatever pages it can out of physical memory.
    ''' </summary>
    Private Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As Int32, ByVal dwMaximumWorkingSetSize As Int32) As Int32
    Function SaveMemory() As Int32
        Return SetProcessWorkingSetSize(Diagnostics.Process.GetCurrentProcess.Handle, -1, -1)
    End Function

    ''' <summary>
    ''' Entry point. Windows Forms needs the single-threaded apartment, and Run blocks until the
    ''' form closes.
    ''' </summary>
    <STAThread()> Shared Sub Main()
        System.Windows.Forms.Application.Run(New MelteTec)
    End Sub

    ''' <summary>
    ''' The order of steps matters. The grid exists before styles are attached, the report card
    ''' style is TableStyles(0) before LockMain or UnLockMain set its widths, and the MainTable
    ''' handlers are attached last, so setting up the report card raises none of RowChanged,
    ''' RowDeleted or RowDeleting. Course table handlers are attached earlier, so removing a
    ''' placeholder row already runs CrsRowDeleted.
    ''' </summary>
    Private Sub MelteTec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Table
        Dim MyColStyle As DataGridColoredTextBoxColumn
        Dim i As Integer
        Dim MyGridTableStyle As New DataGridTableStyle

        ' Window title
        Me.Text = "MelteTec " & VERSION

        ' Create grid
        DataGrid = New DataGridCustom
        DataGrid.Name = "DataGrid"
        DataGrid.Height = 251
        DataGrid.Width = 584
        DataGrid.Left = 0
        DataGrid.Top = 0
        DataGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10)
        DataGrid.TabStop = False
        DataGrid.CaptionBackColor = Color.MediumBlue
        DataGrid.CaptionForeColor = Color.White
        DataGrid.BorderStyle = BorderStyle.FixedSingle
        DataGrid.BackgroundColor = Color.LightSlateGray

        ' Add grid to form
        Me.Controls.Add(DataGrid)

        ' Create main table
        MainTable = New DataTable("Report Card:")
        MyDataSet = New DataSet("MyDataSet")
        IsMainTable = True

        ' ReadXml loads every table in the file into MyDataSet, and the first one becomes the
        ' report card. A failed read leaves the new, column-less MainTable in place and marks the
        ' session as started with an error.
        If File.Exists("data.utg") Then
            Try
                MyDataSet.ReadXml("data.utg")
                MainTable = MyDataSet.Tables(0)
            Catch
                MsgBox("Error reading 'data.utg'. You may have modified 'data.utg' externally. If so, please close MelteTec, undo your modifications, and restart MelteTec. You will likely encounter errors if you continue this session of MelteTec.", MsgBoxStyle.Critical, "MelteTec")
                StartWithError = True
            End Try
        End If
        ' A file that could not be read leaves MainTable without columns, so it is built as for a
        ' new report card.
        If MainTable.Columns.Count = 0 Then
            MainTable.Columns.Add("Code", GetType(String))
            MainTable.Columns.Add("Name", GetType(String))
            MainTable.Columns.Add("% Mark", GetType(Single))
            MainTable.Columns.Add("Grade", GetType(String))
            MainTable.Columns.Add("GPA", GetType(Single))
            MainTable.Columns.Add("% Completed", GetType(Single))
            MainTable.Columns.Add("# Records", GetType(Integer))
            MainTable.Columns.Add("% Class Avg", GetType(Single))
            MainTable.Columns.Add("Website", GetType(String))
            MainTable.Columns.Add("NS", GetType(Integer))
            MyDataSet.Tables.Add(MainTable)
        End If

        ' A value of -1 in mark, GPA and class average means "no value".
        ' MainGrpStatAndStatusUpdate skips negative marks and treats -1 as a blank class mark, so
        ' a new course starts out ignored.
        MainTable.Columns(COL_MARK).DefaultValue = -1
        MainTable.Columns(COL_GRADE).DefaultValue = "N/A"
        MainTable.Columns(COL_GPA).DefaultValue = -1
        MainTable.Columns(COL_COMP).DefaultValue = 0
        MainTable.Columns(COL_REC).DefaultValue = 0
        MainTable.Columns(COL_CLSMARK).DefaultValue = -1

        ' Setup the course code column
        MainTable.Columns(COL_CODE).Unique = True

        ' Set all the columns except course code & course name to read-only
        For i = COL_MARK To COL_CLSMARK
            ' These computed columns are protected from editing in the grid. CrsGrpStatUpdate
            ' lifts the ReadOnly flag before it writes the course figures into them.
            MainTable.Columns(i).ReadOnly = True
        Next

        ' Setup the Namespace Column
        MainTable.Columns(COL_NS).Unique = True

        ' Bind table to grid
        DataGrid.DataSource = MainTable

        ' Add main table style
        MyGridTableStyle.MappingName = MainTable.TableName

        ' Add each column to main table style
        Dim NumCol As Integer = MyDataSet.Tables(0).Columns.Count
        ' One style is created for each column and matched by column name, so a style fits a
        ' column only while that column keeps its name.
        For i = 0 To NumCol - 1
            ' Create and add new column
            MyColStyle = New DataGridColoredTextBoxColumn
            MyColStyle.HeaderText = MyDataSet.Tables(0).Columns(i).ColumnName
            MyColStyle.MappingName = MyDataSet.Tables(0).Columns(i).ColumnName
            MyGridTableStyle.GridColumnStyles.Add(MyColStyle)
        Next

        ' Setup the column widths
        MyGridTableStyle.GridColumnStyles(COL_CODE).Width = COLW_CODE
        ' The NS width of 0 keeps the link column out of view. The other widths depend on the lock
        ' mode.
        MyGridTableStyle.GridColumnStyles(COL_WEBSITE).Width = COLW_WEBSITE
        MyGridTableStyle.GridColumnStyles(COL_NS).Width = COLW_NS

        ' Add main table to grid
        DataGrid.TableStyles.Clear()
        ' The report card style is added first, as index 0, because LockMain and UnLockMain
        ' address it by that index.
        DataGrid.TableStyles.Add(MyGridTableStyle)

        ' Add course tables
        Dim NumTables As Integer = MyDataSet.Tables.Count
        Dim j As Integer
        ' Course tables start at index 1. Each gets a style keyed by its table name, added in the
        ' same order as the tables, so a style's index equals its table's index.
        For i = 1 To NumTables - 1
            Dim CrsTableStyle As DataGridTableStyle = New DataGridTableStyle

            ' Setup the course code column
            MyDataSet.Tables(i).Columns(CCOL_NAME).Unique = True

            CrsTableStyle.MappingName = MyDataSet.Tables(i).TableName
            ' Add each column to new course table style
            For j = CCOL_NAME To CCOL_DATE
                ' Create and add new column
                MyColStyle = New DataGridColoredTextBoxColumn
                MyColStyle.HeaderText = MyDataSet.Tables(i).Columns(j).ColumnName
                MyColStyle.MappingName = MyDataSet.Tables(i).Columns(j).ColumnName
                CrsTableStyle.GridColumnStyles.Add(MyColStyle)
            Next
            CrsTableStyle.AlternatingBackColor = Color.LightCyan
            ' % Mark and the date are filled in by CrsRowChanged, so the grid does not let the
            ' user edit them.
            CrsTableStyle.GridColumnStyles(CCOL_MARK).ReadOnly = True
            CrsTableStyle.GridColumnStyles(CCOL_DATE).ReadOnly = True

            ' Setup the column widths
            CrsTableStyle.GridColumnStyles(CCOL_NAME).Width = CCOLW_NAME
            CrsTableStyle.GridColumnStyles(CCOL_NMARK).Width = CCOLW_NMARK
            CrsTableStyle.GridColumnStyles(CCOL_DMARK).Width = CCOLW_DMARK
            CrsTableStyle.GridColumnStyles(CCOL_MARK).Width = CCOLW_MARK
            CrsTableStyle.GridColumnStyles(CCOL_WEIGHT).Width = CCOLW_WEIGHT
            CrsTableStyle.GridColumnStyles(CCOL_CLSMARK).Width = CCOLW_CLSMARK
            CrsTableStyle.GridColumnStyles(CCOL_DATE).Width = CCOLW_DATE

            DataGrid.TableStyles.Add(CrsTableStyle)

            AddHandler MyDataSet.Tables(i).RowChanged, AddressOf CrsRowChanged
            AddHandler MyDataSet.Tables(i).RowDeleted, AddressOf CrsRowDeleted
        Next

        ' Remove dummy rows
        For i = 1 To MainTable.Rows.Count
            ' Assumes one course table for each report card row, at Tables(1) to Tables(n).
            ' DelDummyRow swallows its own errors, so only a missing course table, where Tables(i)
            ' throws, reaches this catch.
            Try
                DelDummyRow(MyDataSet.Tables(i))
            Catch
                MsgBox("Error reading data.utg. If you have manually modified data.utg, please close MelteTec, undo your modifications, and restart MelteTec. You will likely encounter errors if you continue this session of MelteTec.", MsgBoxStyle.Critical, "MelteTec")
                StartWithError = True
            End Try
        Next

        ' Hide != main btns
        BtnBackMain.Visible = False

        ' Update main grpstat
        MainGrpStatAndStatusUpdate()

        ' Toggle course button
        If MainTable.Rows.Count > 0 Then
            BtnToCourse.Visible = True
        Else
            BtnToCourse.Visible = False
        End If

        ' Toggle archive button
        If File.Exists("data.utg") And IsMainTable = True And IsMainLock = False Then
            BtnArchive.Visible = True
        Else
            BtnArchive.Visible = False
        End If

        ' Hide buttons for loading
        BtnToCourse.ForeColor = Color.Transparent
        BtnBackMain.ForeColor = Color.Transparent
        ChkMainUnlock.ForeColor = Color.Transparent
        BtnArchive.ForeColor = Color.Transparent
        BtnForecast.ForeColor = Color.Transparent
        BtnTarget.ForeColor = Color.Transparent
        ChkAlwaysTop.ForeColor = Color.Transparent
        BtnHelp.ForeColor = Color.Transparent

        ' Set permanent images
        ChkAlwaysTop.Image = New Bitmap(Me.GetType(), "NotAlwaysTop.gif")

        BtnForecast.Visible = False
        BtnTarget.Visible = False

        ' An existing data file opens the report card locked in view mode, while a new user starts
        ' unlocked to enter courses. IsMainLock is set before LockMain or UnLockMain because
        ' UnLockMain reads it to decide whether Archive is shown.
        If File.Exists("data.utg") Then
            IsMainLock = True
            ChkMainUnlock.Checked = False
            ChkMainUnlock.Image = New Bitmap(Me.GetType(), "Lock.gif")
            LockMain()
        Else
            IsMainLock = False
            ChkMainUnlock.Checked = True
            ChkMainUnlock.Image = New Bitmap(Me.GetType(), "Unlock.gif")
            UnLockMain()
        End If

        ' Add event handlers
        AddHandler MainTable.RowChanged, AddressOf RowChanged
        AddHandler MainTable.RowDeleted, AddressOf RowDeleted
        AddHandler MainTable.RowDeleting, AddressOf RowDeleting
        AddHandler DataGrid.CurrentCellChanged, AddressOf DataGridCurrentCellChanged
        AddHandler DataGrid.MouseDown, AddressOf DataGridMouseDown

        ' Show splash screen
        Dim SplashScreen As Splash = New Splash
        SplashScreen.Show()
        SaveMemory()
    End Sub

    ''' <summary>
    ''' Runs for each add or change on the report card. A blank code or name is replaced and the
    ''' cursor is moved back to that cell. An add assigns the next NS and creates the course table,
    ''' while a change renames the linked course table and its style to keep the "code - name" title
    ''' up to date.
    ''' </summary>
    Private Sub RowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        If IsMainTable = True Then
            ' Check main table data is correct
            If e.Row.IsNull(COL_CODE) OrElse (String.Compare(CStr(e.Row(COL_CODE)), "") = 0) Then
                MsgBox("You must provide a course code.", MsgBoxStyle.Exclamation, "MelteTec")
                ' The row index is appended, for example "N/A3" for row 3, so blank codes in
                ' different rows do not clash under the column's unique constraint.
                e.Row(COL_CODE) = "N/A" & DataGrid.CurrentRowIndex
                DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentRowIndex, COL_CODE)
            End If

            If e.Row(COL_NAME) Is System.DBNull.Value OrElse (String.Compare(CStr(e.Row(COL_NAME)), "") = 0) Then
                MsgBox("You must provide a course name.", MsgBoxStyle.Exclamation, "MelteTec")
                e.Row(COL_NAME) = "N/A"
                DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentRowIndex, COL_NAME)
            End If

            If (e.Row(COL_WEBSITE) Is System.DBNull.Value) OrElse (String.Compare(CStr(e.Row(COL_WEBSITE)), "") = 0) Then
                ' "None" is the value DataGridMouseDown treats as "no website entered".
                e.Row(COL_WEBSITE) = "None"
            End If

            ' Show course button if this is the first row
            If (MainTable.Rows.Count + 1) > 0 Then
                BtnToCourse.Visible = True
            Else
                BtnToCourse.Visible = False
            End If

            ' Add new table
            If e.Action = DataRowAction.Add Then
                ' FindMaxNS returns -1 when no course table exists, so the first course gets NS 1.
                ' Otherwise it gets the highest number plus one: with NS values 1, 2 and 5 in use,
                ' the new course gets 6.
                Dim newNS As Integer = FindMaxNS()

                ' Get max namespace
                If newNS = -1 Then
                    newNS = 1
                Else
                    newNS = newNS + 1
                End If

                ' Put new NS into NS column
                e.Row(COL_NS) = newNS
                ' NS is written to the row before the table is created, so the row and the table
                ' carry the same number.
                AddCourseTable(e.Row, newNS)
            Else
                ' Rename table and table style
                Dim newTblName As String

                ' The table is found by NS and renamed to "code - name". Any failure, such as a
                ' row whose table cannot be found, is swallowed and the row keeps its edit.
                Try
                    newTblName = e.Row(COL_CODE) & " - " & e.Row(COL_NAME)
                    FindTable(e.Row(COL_NS)).TableName = newTblName
                    ' Tables.IndexOf gives the renamed table's position, which is also its style's
                    ' position, because tables and styles are added and removed together in Load,
                    ' AddCourseTable, RowDeleting and BtnArchive_Click.
                    DataGrid.TableStyles.Item(MyDataSet.Tables.IndexOf(newTblName)).MappingName = newTblName
                Catch
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Namespace strings are converted to numbers for the comparison. When only the report card
    ''' exists the loop does not run and -1 is returned.
    ''' </summary>
    Private Function FindMaxNS() As Integer
        ' Check namespaces, return largest positive integer
        Dim maxNS As Integer = -1
        Dim i As Integer

        ' Find the largest 0<=NS
        For i = 1 To MyDataSet.Tables.Count - 1
            If maxNS < MyDataSet.Tables(i).Namespace Then
                maxNS = MyDataSet.Tables(i).Namespace
            End If
        Next

        Return maxNS
    End Function

    ''' <summary>
    ''' Checks a course row after each add or change and puts placeholder values into blank fields.
    ''' It then fills in % Mark and the date, and finally recomputes the course statistics and the
    ''' report card row.
    ''' </summary>
    Private Sub CrsRowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        Dim Dummy As Single
        Try
            ' Adding 1 to a blank (DBNull) field throws, so each Try detects an empty cell; Dummy
            ' itself is never used. A blank Mark becomes 0, while a blank Out Of or weight becomes
            ' -1, which CrsGrpStatUpdate treats as invalid and skips.
            Dummy = e.Row(CCOL_NMARK) + 1
        Catch
            MsgBox("You must enter a mark.", MsgBoxStyle.Exclamation, "MelteTec")
            e.Row(CCOL_NMARK) = 0
            DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentRowIndex, CCOL_NMARK)
        End Try

        Try
            Dummy = e.Row(CCOL_DMARK) + 1
        Catch
            MsgBox("You must enter what your mark is out of.", MsgBoxStyle.Exclamation, "MelteTec")
            e.Row(CCOL_DMARK) = -1
            DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentRowIndex, CCOL_DMARK)
        End Try

        Try
            Dummy = e.Row(CCOL_WEIGHT) + 1
        Catch
            MsgBox("You must enter the assignment/test's weight.", MsgBoxStyle.Exclamation, "MelteTec")
            e.Row(CCOL_WEIGHT) = -1
            DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentRowIndex, CCOL_WEIGHT)
        End Try

        Try
            ' A blank class average is allowed and is stored as -1, the value the statistics read
            ' as "no class mark".
            Dummy = e.Row(CCOL_CLSMARK) + 1
        Catch
            ' Allow user to enter nothing as class mark
            e.Row(CCOL_CLSMARK) = -1
        End Try

        ' An Out Of of zero is turned into the invalid -1, so the percentage below is not computed
        ' from a zero denominator.
        If e.Row(CCOL_DMARK) = 0 Then
            MsgBox("Your mark cannot be out of zero.", MsgBoxStyle.Exclamation, "MelteTec")
            e.Row(CCOL_DMARK) = -1
            DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentRowIndex, CCOL_DMARK)
        End If

        If e.Row.IsNull(CCOL_NAME) OrElse (String.Compare(CStr(e.Row(CCOL_NAME)), "") = 0) Then
            MsgBox("You must enter an assignment/test name.", MsgBoxStyle.Exclamation, "MelteTec")
            ' As for course codes, the row index keeps blank names distinct under the unique Name
            ' constraint.
            e.Row(CCOL_NAME) = "N/A" & DataGrid.CurrentRowIndex
            DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentRowIndex, CCOL_NAME)
        End If

        ' Calculate the % Mark
        If e.Row.IsNull(CCOL_MARK) OrElse (String.Compare(CStr(e.Row(CCOL_MARK)), "") = 0) Then
            Try
                e.Row(CCOL_MARK) = 100 * e.Row(CCOL_NMARK) / e.Row(CCOL_DMARK)
            Catch
            End Try
        Else
            If (CInt(e.Row(CCOL_MARK) * 1000) <> CInt(100000 * e.Row(CCOL_NMARK) / e.Row(CCOL_DMARK))) Then ' avoids rounding errors
                e.Row(CCOL_MARK) = 100 * e.Row(CCOL_NMARK) / e.Row(CCOL_DMARK)
            End If
        End If

        ' Add date if user left this column blank
        If e.Row.IsNull(CCOL_DATE) Then
            ' The date column is read-only in the grid, so a row is stamped with today's date the
            ' first time it is saved.
            e.Row(CCOL_DATE) = Date.Today
        End If

        ' Update the course statistics
        If e.Action = DataRowAction.Add Then
            CrsGrpStatUpdate(e.Row.Table.Namespace, True)
        Else
            CrsGrpStatUpdate(e.Row.Table.Namespace, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs before a report card row is removed, while its NS can still be read. The linked course
    ''' table's style is removed by name before the table itself, keeping styles and tables
    ''' index-aligned.
    ''' </summary>
    Private Sub RowDeleting(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        If IsMainTable = True Then
            Dim temptable As DataTable

            ' Remove table, and its style, so that the styles stay in the tables' order
            temptable = FindTable(e.Row(COL_NS))
            Try
                If temptable Is Nothing = False Then
                    DataGrid.TableStyles.Remove(DataGrid.TableStyles(temptable.TableName))
                    MyDataSet.Tables.Remove(temptable)
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs after the row is gone, so the button state and overall statistics reflect the remaining
    ''' courses.
    ''' </summary>
    Private Sub RowDeleted(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        ' Toggle course button
        If MainTable.Rows.Count > 0 Then
            BtnToCourse.Visible = True
        Else
            BtnToCourse.Visible = False
        End If

        ' Update grpstat
        MainGrpStatAndStatusUpdate()
    End Sub

    ''' <summary>
    ''' A removed assignment changes the course mark, so the course figures and its report card row
    ''' are recomputed.
    ''' </summary>
    Private Sub CrsRowDeleted(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        CrsGrpStatUpdate(e.Row.Table.Namespace, False)
    End Sub

    ''' <summary>
    ''' Searches the course tables one by one for a matching Namespace. It returns Nothing when none
    ''' matches, and callers then fail inside their own Try blocks.
    ''' </summary>
    Private Function FindTable(ByVal TableNS As Integer) As DataTable
        ' Check namespaces, return the table with TableNS if exists
        Dim i As Integer

        ' Find the table with TableNS
        For i = 1 To MyDataSet.Tables.Count - 1
            If MyDataSet.Tables(i).Namespace = TableNS Then
                FindTable = MyDataSet.Tables(i)
                Exit Function
            End If
        Next

        ' NS: Row Belongs to main table or table with TableNS cannot be found
        FindTable = Nothing
    End Function

    Private Sub DataGridCurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Change current cell if access denied
        If IsMainTable = True Then
            ' In locked mode every cell change is sent to the Name column, which LockMain hides
            ' with a zero width. Clicks on Code and Website are handled in DataGridMouseDown
            ' instead.
            If IsMainLock = False Then ' Unlocked, can edit
                ' If trying to access the read-only columns, bump to the
                ' Web column
                If DataGrid.CurrentCell.ColumnNumber >= COL_MARK And _
                DataGrid.CurrentCell.ColumnNumber <= COL_CLSMARK Then
                    ' In edit mode columns 2 to 7 are hidden and computed, so the cursor jumps to
                    ' Website; reaching NS moves the cursor to the next row's Code cell.
                    DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentCell.RowNumber, COL_WEBSITE)
                ElseIf DataGrid.CurrentCell.ColumnNumber = COL_NS Then
                    ' if trying to access Namespace column, bump to next row
                    DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentCell.RowNumber + 1, COL_CODE)
                End If
            Else
                ' in Locked mode
                ' If trying to access the Name and Code column, bump to other
                DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentCell.RowNumber, COL_NAME)
            End If
        Else ' Course tables
            ' % Mark is computed, so the cursor skips ahead to the weight; leaving the row at Date
            ' moves to the next row's name.
            If DataGrid.CurrentCell.ColumnNumber = CCOL_MARK Then
                ' Mark column
                DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentCell.RowNumber, CCOL_WEIGHT)
            ElseIf DataGrid.CurrentCell.ColumnNumber = CCOL_DATE Then
                ' If trying to access Date column, bump to next row
                DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentCell.RowNumber + 1, CCOL_NAME)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only in the locked report card view, where the grid is read-only and clicks serve as
    ''' links. The hit test turns the mouse position into a row and column.
    ''' </summary>
    Private Sub DataGridMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim MyHtt As System.Windows.Forms.DataGrid.HitTestInfo

        MyHtt = DataGrid.HitTest(e.X, e.Y)
        If IsMainLock = True And IsMainTable = True Then
            If MyHtt.Type = System.Windows.Forms.DataGrid.HitTestType.Cell Then
                DataGrid.CurrentCell = New DataGridCell(MyHtt.Row, MyHtt.Column)
                If MyHtt.Column = COL_WEBSITE Then
                    Try
                        ' Lock: View website if clicked on website column
                        If DataGrid.Item(MyHtt.Row, MyHtt.Column).ToString() = "None" Then
                            MsgBox("You have not entered a website for this course. To enter a website, go into EDIT mode.", MsgBoxStyle.Exclamation, "MelteTec")
                        Else
                            ' Process.Start hands the text to the shell, which opens a web address
                            ' in the default browser. Text that cannot be opened throws and
                            ' reaches the catch.
                            Process.Start(DataGrid.Item(MyHtt.Row, MyHtt.Column).ToString())
                        End If
                    Catch
                        MsgBox("Invalid website address. Please go into Edit mode and correct the link", MsgBoxStyle.Exclamation, "MelteTec")
                    End Try
                ElseIf MyHtt.Column = COL_CODE Then
                    ' The NS is read from the same row, and ChangeToTable switches the grid to
                    ' that course. A course without a table ends in the catch.
                    Try
                        ' Lock: Switch to course table view if clicked on code column
                        ChangeToTable(FindTable(DataGrid.Item(MyHtt.Row, COL_NS)))
                    Catch
                        MsgBox("Unable to read data for this course. Please restart MelteTec.", MsgBoxStyle.Critical, "MelteTec")
                        StartWithError = True
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The check box being checked means unlocked, so the lock state is its inverse. The image and
    ''' mode follow that state.
    ''' </summary>
    Private Sub ChkMainUnlock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkMainUnlock.CheckedChanged
        ' Lock/Unlock buttons/toolbar changed
        IsMainLock = Not ChkMainUnlock.Checked ' Unlocked -> lock

        If IsMainLock = True Then ' Unlocked -> Lock
            ' If lock: change to lock button
            ChkMainUnlock.Image = New Bitmap(Me.GetType(), "Lock.gif")
            LockMain()
        Else ' if unlock: change to unlock button
            ChkMainUnlock.Image = New Bitmap(Me.GetType(), "Unlock.gif")
            UnLockMain()
        End If

        ChkMainUnlock.ForeColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' View mode: Name is hidden and the computed mark, grade, GPA, completion, record and class
    ''' columns are shown. Archive is hidden in this mode.
    ''' </summary>
    Private Sub LockMain()
        ' Lock the main table, make it read-only
        BtnArchive.Visible = False

        ' Show GroupStat
        GrpYourStat.Visible = True
        GrpClassStat.Visible = True

        ' Set grid to readonly
        DataGrid.ReadOnly = True
        DataGrid.CaptionText = "Report Card:"

        ' Allow grid to expand
        DataGrid.AllowNavigation = True

        ' Change grid color
        DataGrid.TableStyles(0).AlternatingBackColor = Color.WhiteSmoke

        ' Show the grade columns
        DataGrid.TableStyles(0).GridColumnStyles(COL_NAME).Width = 0
        DataGrid.TableStyles(0).GridColumnStyles(COL_MARK).Width = COLW_MARK
        DataGrid.TableStyles(0).GridColumnStyles(COL_GRADE).Width = COLW_GRADE
        DataGrid.TableStyles(0).GridColumnStyles(COL_GPA).Width = COLW_GPA
        DataGrid.TableStyles(0).GridColumnStyles(COL_COMP).Width = COLW_COMP
        DataGrid.TableStyles(0).GridColumnStyles(COL_REC).Width = COLW_REC
        DataGrid.TableStyles(0).GridColumnStyles(COL_CLSMARK).Width = COLW_CLSMARK
    End Sub

    ''' <summary>
    ''' Edit mode: Code, Name and Website stay visible and the computed columns are hidden. Archive
    ''' appears only when a data file exists on the unlocked report card, so IsMainLock must already
    ''' be False, as its callers set it first.
    ''' </summary>
    Private Sub UnLockMain()
        ' Lock/Unlock table, add/delete/change rows
        If File.Exists("data.utg") And IsMainTable = True And IsMainLock = False Then
            BtnArchive.Visible = True
        Else
            BtnArchive.Visible = False
        End If

        ' Hide GroupStat
        GrpYourStat.Visible = False
        GrpClassStat.Visible = False

        ' Set grid to read/write
        DataGrid.ReadOnly = False
        DataGrid.CaptionText = "Edit Course Properties:"

        ' Don't allow grid expansion
        DataGrid.AllowNavigation = False

        ' Change grid color
        DataGrid.TableStyles(0).AlternatingBackColor = Color.Honeydew

        ' Hide the extra columns, don't hide Code, Name, Website
        DataGrid.TableStyles(0).GridColumnStyles(COL_NAME).Width = COLW_NAME
        DataGrid.TableStyles(0).GridColumnStyles(COL_MARK).Width = 0
        DataGrid.TableStyles(0).GridColumnStyles(COL_GRADE).Width = 0
        DataGrid.TableStyles(0).GridColumnStyles(COL_GPA).Width = 0
        DataGrid.TableStyles(0).GridColumnStyles(COL_COMP).Width = 0
        DataGrid.TableStyles(0).GridColumnStyles(COL_REC).Width = 0
        DataGrid.TableStyles(0).GridColumnStyles(COL_CLSMARK).Width = 0
    End Sub

    ''' <summary>
    ''' Reads every course through DataGrid.Item, so the grid must be bound to MainTable;
    ''' BtnBackMain rebinds before calling. The status bar text begins with "Average Mark: "
    ''' followed by the number, a format that CrsGrpStatUpdate parses later.
    ''' </summary>
    Private Sub MainGrpStatAndStatusUpdate()
        ' Update report card's groupstat and statusbar: LblGrpYourStat1a/b 2/3/4, LblGrpClassStat1a/b 2/3/4, LblStatus
        Dim numCrs As Integer = MainTable.Rows.Count
        Dim Avg As Single, WAvg As Single, CAvg As Single, CWAvg As Single, AvgRecCnt As Single
        Dim AvgGpa As Single, AvgCompPct As Single
        Dim Grade As String
        Dim i As Integer
        Dim numBlank As Integer
        Dim CourseIgnored As Boolean
        Avg = 0
        WAvg = 0
        CAvg = 0
        CWAvg = 0
        AvgRecCnt = 0
        AvgGpa = 0
        AvgCompPct = 0
        numBlank = 0

        GrpYourStat.Text = "Your Overall Statistics"
        GrpClassStat.Text = "Class Overall Statistics"
        LblGrpClassStat4a.Visible = True
        LblGrpClassStat4b.Visible = True

        For i = 0 To numCrs - 1
            ' Ignore if mark is invalid
            CourseIgnored = False
            ' A negative mark, -1 by default, means the course has no valid records. Such a course
            ' is dropped from numCrs but still counted among blank class marks.
            If DataGrid.Item(i, COL_MARK) < 0 Then
                CourseIgnored = True
                numCrs = numCrs - 1
            End If

            ' Count blank class marks
            If DataGrid.Item(i, COL_CLSMARK) = -1 Then
                numBlank = numBlank + 1
            End If

            If CourseIgnored = False Then
                ' Increment marks
                Avg = Avg + DataGrid.Item(i, COL_MARK) ' Your unweighted mark

                ' The weighted average weights each course mark by its % completed, so courses
                ' with more of their weight graded count for more.
                WAvg = WAvg + DataGrid.Item(i, COL_MARK) * DataGrid.Item(i, COL_COMP) ' Your marks * % comp (for weighted avg)

                If DataGrid.Item(i, COL_CLSMARK) <> -1 Then
                    CAvg = CAvg + DataGrid.Item(i, COL_CLSMARK) ' Class unweighted mark
                    CWAvg = CWAvg + DataGrid.Item(i, COL_CLSMARK) * DataGrid.Item(i, COL_COMP) ' Class marks * % comp (for weighted avg)
                End If

                AvgRecCnt = AvgRecCnt + DataGrid.Item(i, COL_REC) ' your total # of records
                AvgCompPct = AvgCompPct + DataGrid.Item(i, COL_COMP) ' your total % completed
                AvgGpa = AvgGpa + DataGrid.Item(i, COL_GPA) ' your total GPA (unweighted)
            End If
        Next

        ' Example: courses at 80% with 50 completed and 60% with 100 completed, plus one at -1.
        ' numCrs becomes 2, Avg = 140 / 2 = 70, and WAvg = (80*50 + 60*100) / 150 = 66.67.
        If numCrs > 0 Then
            Avg = Avg / numCrs
            If AvgCompPct <> 0 Then
                WAvg = WAvg / AvgCompPct
                CWAvg = CWAvg / AvgCompPct
            Else
                WAvg = -1
                CWAvg = -1
            End If
            Grade = ConvToGrade(Avg)
            AvgGpa = AvgGpa / numCrs

            ' The class average divides by all rows that do not have a blank class mark, ignored
            ' courses included. For example, 3 rows with one blank class mark divide by 2.
            If MainTable.Rows.Count <> numBlank Then
                CAvg = CAvg / (MainTable.Rows.Count - numBlank)
            Else
                CAvg = 0
            End If

            AvgRecCnt = AvgRecCnt / numCrs
            AvgCompPct = AvgCompPct / numCrs

            ' Your own stats
            LblGrpYourStat1a.Text = "Avg Mark %: "
            LblGrpYourStat2a.Text = "Weighted Avg Mark %: "
            LblGrpYourStat3a.Text = "Letter Grade: "
            LblGrpYourStat4a.Text = "GPA: "

            LblGrpYourStat1b.Text = CStr(Avg)
            LblGrpYourStat2b.Text = CStr(WAvg)
            LblGrpYourStat3b.Text = Grade
            LblGrpYourStat4b.Text = CStr(AvgGpa)

            ' Class stats
            LblGrpClassStat1a.Text = "Class Avg Mark %: "
            LblGrpClassStat2a.Text = "Class Weighted Avg Mark %: "
            LblGrpClassStat3a.Text = "Avg # of Records: "
            LblGrpClassStat4a.Text = "Avg Course Completion %: "

            LblGrpClassStat1b.Text = CStr(CAvg)
            LblGrpClassStat2b.Text = CStr(CWAvg)
            LblGrpClassStat3b.Text = CStr(AvgRecCnt)
            LblGrpClassStat4b.Text = CStr(AvgCompPct)

            ' Statusbar update
            LblStatus.Text = "Average Mark: " & Avg & "             "
        Else
            ' If numCrs = 0
            ' Your own stats
            LblGrpYourStat1a.Text = "Avg Mark %: "
            LblGrpYourStat2a.Text = "Weighted Avg Mark %: "
            LblGrpYourStat3a.Text = "Letter Grade: "
            LblGrpYourStat4a.Text = "GPA: "

            LblGrpYourStat1b.Text = "N/A"
            LblGrpYourStat2b.Text = "N/A"
            LblGrpYourStat3b.Text = "N/A"
            LblGrpYourStat4b.Text = "N/A"

            ' Class stats
            LblGrpClassStat1a.Text = "Class Avg Mark %: "
            LblGrpClassStat2a.Text = "Class Weighted Avg Mark %: "
            LblGrpClassStat3a.Text = "Avg # of Records: "
            LblGrpClassStat4a.Text = "Avg Course Completion %: "

            LblGrpClassStat1b.Text = "N/A"
            LblGrpClassStat2b.Text = "N/A"
            LblGrpClassStat3b.Text = "N/A"
            LblGrpClassStat4b.Text = "N/A"

            ' Statusbar update
            LblStatus.Text = "Average Mark: N/A             "
        End If
    End Sub

    ''' <summary>
    ''' Builds a course table named "code - name" with columns in CCOL order, gives it the NS as its
    ''' Namespace, adds it to the dataset, then adds its style and handlers. The table and its style
    ''' are added at the same position so RowChanged can find the style by the table's index.
    ''' </summary>
    Private Sub AddCourseTable(ByVal MyDataRow As DataRow, ByVal newNS As Integer)
        ' New table
        Dim CrsTable As New DataTable(CStr(MyDataRow(COL_CODE) & " - " & MyDataRow(COL_NAME)))
        Dim CrsTableStyle As New DataGridTableStyle
        Dim MyColStyle As DataGridColoredTextBoxColumn
        Dim i As Integer

        CrsTable.Columns.Add("Assignment/Test Name", GetType(String))
        CrsTable.Columns.Add("Mark", GetType(Single))
        CrsTable.Columns.Add("Out Of", GetType(Single))
        CrsTable.Columns.Add("% Mark", GetType(Single))
        CrsTable.Columns.Add("% Weight", GetType(Single))
        CrsTable.Columns.Add("% Class Avg", GetType(Single))
        CrsTable.Columns.Add("Date Added", GetType(Date))

        CrsTable.Columns(CCOL_NAME).Unique = True
        ' % Mark is an expression column worked out from the other two; the brackets are needed
        ' because the column name contains a space.
        CrsTable.Columns(CCOL_MARK).Expression = "100 * Mark / [Out Of]"

        ' set NS
        CrsTable.Namespace = CStr(newNS)
        ' Added last in the dataset, so the table's index matches that of the style added below.
        MyDataSet.Tables.Add(CrsTable)

        ' Add table style
        CrsTableStyle.MappingName = CrsTable.TableName

        ' Add each column
        For i = CCOL_NAME To CCOL_DATE
            ' Create and add new column
            MyColStyle = New DataGridColoredTextBoxColumn
            MyColStyle.HeaderText = CrsTable.Columns(i).ColumnName
            MyColStyle.MappingName = CrsTable.Columns(i).ColumnName
            CrsTableStyle.GridColumnStyles.Add(MyColStyle)
        Next
        CrsTableStyle.AlternatingBackColor = Color.LightCyan
        CrsTableStyle.GridColumnStyles(CCOL_MARK).ReadOnly = True
        CrsTableStyle.GridColumnStyles(CCOL_DATE).ReadOnly = True

        ' Setup the column widths
        CrsTableStyle.GridColumnStyles(CCOL_NAME).Width = CCOLW_NAME
        CrsTableStyle.GridColumnStyles(CCOL_NMARK).Width = CCOLW_NMARK
        CrsTableStyle.GridColumnStyles(CCOL_DMARK).Width = CCOLW_DMARK
        CrsTableStyle.GridColumnStyles(CCOL_MARK).Width = CCOLW_MARK
        CrsTableStyle.GridColumnStyles(CCOL_WEIGHT).Width = CCOLW_WEIGHT
        CrsTableStyle.GridColumnStyles(CCOL_CLSMARK).Width = CCOLW_CLSMARK
        CrsTableStyle.GridColumnStyles(CCOL_DATE).Width = CCOLW_DATE

        DataGrid.TableStyles.Add(CrsTableStyle)
        AddHandler CrsTable.RowChanged, AddressOf CrsRowChanged
        AddHandler CrsTable.RowDeleted, AddressOf CrsRowDeleted
    End Sub

    ''' <summary>
    ''' Fills an empty course table with one placeholder row so the table still has data to save.
    ''' -99900 is 100 * -999 / 1, the same result the % Mark formula gives for these values, and
    ''' DelDummyRow matches these exact numbers.
    ''' </summary>
    Private Sub AddDummyRow(ByVal myDataTable As DataTable)
        ' Add rows
        Dim newrow As DataRow
        If myDataTable.Rows.Count = 0 Then
            newrow = myDataTable.NewRow
            newrow(CCOL_NAME) = "Click here to add a new record"
            newrow(CCOL_NMARK) = -999
            newrow(CCOL_DMARK) = 1
            newrow(CCOL_MARK) = -99900
            newrow(CCOL_WEIGHT) = -999
            newrow(CCOL_CLSMARK) = -999
            newrow(CCOL_DATE) = Date.Today
            myDataTable.Rows.Add(newrow)
        End If
    End Sub

    ''' <summary>
    ''' Looks only at row 0 and matches the name and four placeholder numbers, not Out Of or the
    ''' date. An empty table throws at Rows(0); the error is swallowed and nothing is removed.
    ''' </summary>
    Private Sub DelDummyRow(ByVal myDataTable As DataTable)
        ' remove the dummy row if everything matches
        Try
            If (myDataTable.Rows(0)(CCOL_NAME) = "Click here to add a new record") And _
            (myDataTable.Rows(0)(CCOL_NMARK) = -999) And (myDataTable.Rows(0)(CCOL_MARK) = -99900) And _
            (myDataTable.Rows(0)(CCOL_WEIGHT) = -999) And _
            (myDataTable.Rows(0)(CCOL_CLSMARK) = -999) Then
                myDataTable.Rows.RemoveAt(0)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Switches to a course view. IsMainTable is cleared before binding so later handlers take the
    ''' course branch, and statistics run after binding because CrsGrpStatUpdate reads through
    ''' DataGrid.Item.
    ''' </summary>
    Private Sub ChangeToTable(ByVal NewTable As DataTable)
        ChkMainUnlock.Visible = False
        BtnArchive.Visible = False
        BtnBackMain.Visible = True
        BtnToCourse.Visible = False
        BtnForecast.Visible = True
        BtnTarget.Visible = True
        IsMainTable = False

        ' Switching the DataSource reuses the course style whose MappingName matches this table's
        ' name. The grid is made writable first, since Mono's grid decides at binding whether it
        ' shows the row for a new record.
        DataGrid.ReadOnly = False
        DataGrid.DataSource = NewTable
        DataGrid.CaptionText = NewTable.TableName
        DataGrid.CaptionBackColor = Color.Firebrick

        ' The Namespace string converts to the Integer NS, and passing False means no extra record
        ' is counted.
        CrsGrpStatUpdate(NewTable.Namespace, False)
    End Sub

    ''' <summary>
    ''' Returns to the report card. The grid is rebound before MainGrpStatAndStatusUpdate, which
    ''' reads through the grid, and LockMain is called directly so view mode applies even if the
    ''' check box was already unchecked.
    ''' </summary>
    Private Sub BtnBackMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackMain.Click
        ChkMainUnlock.Visible = True
        BtnBackMain.Visible = False
        BtnToCourse.Visible = True
        BtnForecast.Visible = False
        BtnTarget.Visible = False

        DataGrid.DataSource = MainTable
        IsMainTable = True
        DataGrid.CaptionBackColor = Color.MediumBlue
        ChkMainUnlock.Checked = False
        LockMain()
        MainGrpStatAndStatusUpdate()
    End Sub

    ''' <summary>
    ''' Computes a course's statistics from the grid's current rows and writes the course mark,
    ''' grade, GPA, completion and record count into the matching report card row. It also updates
    ''' the overall average in the status bar from its previous value, without rereading every
    ''' course. Example: records at 90% weight 20 and 70% weight 30 give a course mark of (1800 +
    ''' 2100) / 50 = 78, a B+ with GPA 3.3, 50% completed, an average of 80 and a standard deviation
    ''' of 10.
    ''' </summary>
    Private Sub CrsGrpStatUpdate(ByVal TableNS As Integer, ByVal AddedNewRow As Boolean)
        ' Update table's groupstat and statusbar: LblGrpYourStat1a/b 2/3/4, LblGrpClassStat1a/b 2/3/4, LblStatus
        Dim numAssign As Integer = FindTable(TableNS).Rows.Count
        Dim myMark As Single, TotalWeight As Single, NumRecords As Single, SDeviation As Single
        Dim Avg As Single, ClassAvg As Single, ClassWeight As Single, AvgMark As Single
        Dim Grade As String, GradeGPA As Single
        Dim i As Integer, MainRowIndex As Integer
        Dim RecordIgnored As Boolean

        Avg = 0
        ClassAvg = 0
        NumRecords = numAssign
        TotalWeight = 0
        ClassWeight = 0
        AvgMark = 0
        SDeviation = 0

        ' Get the course's row in the main table
        For i = 0 To MainTable.Rows.Count - 1
            ' Finds the main row whose NS matches this course. MainRowIndex stays 0 if none
            ' matches.
            If MainTable.Rows(i)(COL_NS) = TableNS Then
                MainRowIndex = i
                Exit For
            End If
        Next

        ' Get current course mark
        myMark = CSng(MainTable.Rows(MainRowIndex)(COL_MARK))

        ' If the assignment added was new, correct NumRecords and numAssign
        If AddedNewRow = True Then
            ' For an added row both counts grow by one, so the loop also reads one position past
            ' the table's count. A grid position that cannot be read throws and is counted as
            ' ignored below.
            numAssign = numAssign + 1
            NumRecords = NumRecords + 1
        End If

        ' Table's grp stat
        GrpYourStat.Text = "Your Course Statistics"
        GrpClassStat.Text = "Class Course Statistics"

        ' Get total of achieved
        For i = 0 To numAssign - 1
            ' Ignore if Mark is invalid or total weight is invalid
            RecordIgnored = False
            Try
                ' A record with a negative mark, Out Of or weight is skipped, as is one that
                ' cannot be read; the number of valid records drops by one for each.
                If DataGrid.Item(i, CCOL_NMARK) < 0 OrElse _
                DataGrid.Item(i, CCOL_DMARK) < 0 OrElse _
                DataGrid.Item(i, CCOL_WEIGHT) < 0 Then
                    RecordIgnored = True
                    numAssign = numAssign - 1
                End If
            Catch
                RecordIgnored = True
                numAssign = numAssign - 1
            End Try

            If RecordIgnored = False Then
                Avg = Avg + DataGrid.Item(i, CCOL_MARK) * DataGrid.Item(i, CCOL_WEIGHT) ' my mark *weight
                AvgMark = AvgMark + DataGrid.Item(i, CCOL_MARK)

                ' If class's entry is not blank
                If DataGrid.Item(i, CCOL_CLSMARK) <> -1 Then
                    ' Only records with a class mark count toward the class average, so the class
                    ' figure is weighted by ClassWeight rather than TotalWeight.
                    ClassAvg = ClassAvg + DataGrid.Item(i, CCOL_CLSMARK) * DataGrid.Item(i, CCOL_WEIGHT) ' class avg *their weight
                    ClassWeight = ClassWeight + DataGrid.Item(i, CCOL_WEIGHT) ' weight of entries with a class avg
                End If

                TotalWeight = TotalWeight + DataGrid.Item(i, CCOL_WEIGHT)
            End If
        Next
        LblGrpClassStat4a.Visible = False
        LblGrpClassStat4b.Visible = False

        If numAssign > 0 Then
            ' Your mark for course
            If TotalWeight <> 0 Then
                Avg = Avg / TotalWeight ' divided by total weight
            Else
                Avg = -1
            End If

            ' Class avg for course
            If ClassWeight <> 0 Then
                ClassAvg = ClassAvg / ClassWeight
            Else
                ClassAvg = -1
            End If

            ' The unweighted average of the % marks is the centre for the standard deviation.
            AvgMark = AvgMark / numAssign

            ' Find the standard deviation
            For i = 0 To CInt(NumRecords - 1)
                ' Uses the same validity tests as above except that Out Of must be above zero. The
                ' sum of squared differences from the average is divided by the number of valid
                ' records, so 90 and 70 around 80 give sqrt(200 / 2) = 10.
                If (DataGrid.Item(i, CCOL_NMARK) >= 0) And (DataGrid.Item(i, CCOL_DMARK) > 0) And (DataGrid.Item(i, CCOL_WEIGHT) >= 0) Then
                    SDeviation = SDeviation + ((DataGrid.Item(i, CCOL_MARK) - AvgMark) * (DataGrid.Item(i, CCOL_MARK) - AvgMark))
                End If
            Next

            Grade = ConvToGrade(Avg)
            GradeGPA = ConvToGpa(Avg)

            SDeviation = CSng(Math.Sqrt(SDeviation / numAssign))
            ' Float noise below 0.00001 is shown as 0.
            If SDeviation < 0.00001 Then SDeviation = 0

            ' Your own stats
            LblGrpYourStat1a.Text = "Course Mark %: "
            LblGrpYourStat2a.Text = "Letter Grade: "
            LblGrpYourStat3a.Text = "GPA: "
            LblGrpYourStat4a.Text = "Standard Deviation: "

            LblGrpYourStat1b.Text = CStr(Avg)
            LblGrpYourStat2b.Text = Grade
            LblGrpYourStat3b.Text = CStr(GradeGPA)
            LblGrpYourStat4b.Text = CStr(SDeviation)

            ' Class stats
            LblGrpClassStat1a.Text = "Class Course Mark %: "
            LblGrpClassStat2a.Text = "# of Records: "
            LblGrpClassStat3a.Text = "Course Completion %: "

            LblGrpClassStat1b.Text = CStr(ClassAvg)
            LblGrpClassStat2b.Text = CStr(NumRecords)
            LblGrpClassStat3b.Text = CStr(TotalWeight)

            ' Update Blank Class's Mark
            For i = COL_MARK To COL_CLSMARK
                ' These columns are read-only for grid edits, so the flag is lifted so the roll-up
                ' can write them.
                MainTable.Columns(i).ReadOnly = False
            Next
            MainTable.Rows(MainRowIndex)(COL_MARK) = Avg
            MainTable.Rows(MainRowIndex)(COL_GRADE) = Grade
            MainTable.Rows(MainRowIndex)(COL_GPA) = GradeGPA
            MainTable.Rows(MainRowIndex)(COL_COMP) = TotalWeight
            MainTable.Rows(MainRowIndex)(COL_REC) = NumRecords
            ' A class average of 0 is stored as -1, so the overall statistics treat it as blank.
            If ClassAvg = 0 Then
                ClassAvg = -1
            End If
            MainTable.Rows(MainRowIndex)(COL_CLSMARK) = ClassAvg
        Else
            ' Your course stats
            LblGrpYourStat1a.Text = "Course Mark %: "
            LblGrpYourStat2a.Text = "Letter Grade: "
            LblGrpYourStat3a.Text = "GPA: "
            LblGrpYourStat4a.Text = "Standard Deviation: "

            LblGrpYourStat1b.Text = "N/A"
            LblGrpYourStat2b.Text = "N/A"
            LblGrpYourStat3b.Text = "N/A"
            LblGrpYourStat4b.Text = "N/A"

            ' Class stats
            LblGrpClassStat1a.Text = "Class Mark %: "
            LblGrpClassStat2a.Text = "# of Records: "
            LblGrpClassStat3a.Text = "Course Completion %: "

            LblGrpClassStat1b.Text = "N/A"
            LblGrpClassStat2b.Text = "N/A"
            LblGrpClassStat3b.Text = "N/A"

            ' Update class's mark
            For i = COL_MARK To COL_CLSMARK
                MainTable.Columns(i).ReadOnly = False
            Next
            ' With no valid records, the row goes back to the defaults Load gives a new course.
            MainTable.Rows(MainRowIndex)(COL_MARK) = -1
            MainTable.Rows(MainRowIndex)(COL_GRADE) = "N/A"
            MainTable.Rows(MainRowIndex)(COL_GPA) = -1
            MainTable.Rows(MainRowIndex)(COL_COMP) = 0
            MainTable.Rows(MainRowIndex)(COL_REC) = 0
            MainTable.Rows(MainRowIndex)(COL_CLSMARK) = -1
        End If

        ' Statusbar, and GRADE is > 0
        If Avg >= 0 Then
            ' statusbar
            Dim numCrs As Integer = MyDataSet.Tables(0).Rows.Count
            ' Static, so it keeps the previous course count between calls. It is -1 until the
            ' first call, which sets it to the current count, so that call takes the equal-count
            ' branch.
            Static SavedNumCrs As Integer = -1
            For i = 0 To numCrs - 1
                If MyDataSet.Tables(0).Rows(i)(COL_REC) = 0 Then
                    ' If course has no records
                    numCrs -= 1
                End If
            Next

            If SavedNumCrs = -1 Then
                ' Get back original number of courses
                SavedNumCrs = numCrs
            End If

            If numCrs > 0 Then
                Dim Lastavg As Single, Newavg As Single
                Try
                    ' The text begins with "Average Mark: ", 14 characters, so Mid from position
                    ' 15 takes up to 10 characters of the number. "N/A" fails to convert and the
                    ' catch uses 0.
                    Lastavg = Trim(Mid(LblStatus.Text, 15, 10))
                Catch
                    Lastavg = 0
                End Try

                If myMark = -1 Then myMark = 0
                ' Example with the count unchanged: a last average of 70 over 3 courses, where
                ' this course moves from 60 to 75, gives 70 + 15 / 3 = 75. With a course gained,
                ' going from 2 courses at 70 to a new course at 85 (myMark -1 taken as 0), the
                ' result is (70 * 2 + 85) / 3 = 75.
                If SavedNumCrs < numCrs Then
                    Newavg = (Lastavg * (numCrs - 1) + (Avg - myMark)) / numCrs
                ElseIf SavedNumCrs > numCrs Then
                    Newavg = (Lastavg * SavedNumCrs + (Avg - myMark)) / numCrs
                Else
                    Newavg = Lastavg + (Avg - myMark) / numCrs
                End If

                LblStatus.Text = "Average Mark: " & Newavg & "             "
                ' The Forecast and Target buttons pass these values on.
                CMark = Avg
                CWt = TotalWeight
                CAvgMark = Newavg
                CNumCrs = numCrs
            Else
                LblStatus.Text = "Average Mark: N/A             "
                CWt = 0
                CNumCrs = 0
                CAvgMark = 0
                CMark = 0
            End If
            SavedNumCrs = numCrs
        Else
            LblStatus.Text = "Average Mark: N/A             "
            CWt = 0
            CNumCrs = 0
            CAvgMark = 0
            CMark = 0
        End If
    End Sub

    ''' <summary>
    ''' Each course table gets a placeholder row before writing, so empty courses survive the save.
    ''' The old file is copied to data.utg.bak only when the session started without a read error,
    ''' so a bad session does not overwrite the last good backup. With no courses, data.utg is
    ''' deleted instead of written, unless the session started with an error: a file that could not
    ''' be read stays for the user to mend.
    ''' </summary>
    Private Sub MelteTec_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' EXIT and SAVE FILE:
        Dim i As Integer
        Try
            ' Uses the same row-to-table mapping as Load: the course tables for report card rows 1
            ' to n sit at Tables(1) to Tables(n).
            For i = 1 To MainTable.Rows.Count
                AddDummyRow(MyDataSet.Tables(i))
            Next

            If MyDataSet.Tables(0).Rows.Count <> 0 Then
                If File.Exists("data.utg") And StartWithError = False Then
                    File.Copy("data.utg", "data.utg.bak", True)
                ElseIf File.Exists("data.utg.bak") And StartWithError = True Then
                    MsgBox("Earlier, MelteTec started with error. Therefore, 'data.utg.bak' will not be updated. Your last good data file is in 'data.utg.bak'. To restore it, just delete 'data.utg' and then rename 'data.utg.bak' to 'data.utg'.", MsgBoxStyle.Exclamation, "MelteTec")
                End If
                MyDataSet.WriteXml("data.utg")
            Else
                ' Delete file if there are no entries
                If File.Exists("data.utg") And StartWithError = False Then
                    File.Delete("data.utg")
                End If
            End If
        Catch
            MsgBox("Error saving to file 'data.utg'.", MsgBoxStyle.Critical, "MelteTec")
        End Try
    End Sub    ' Exits program and saves

    ''' <summary>
    ''' Maps a percentage to a letter by bands, so 78 falls in 77 to under 80 and gives "B+". Zero,
    ''' negative values such as the -1 placeholder, and anything above 100 give "N/A".
    ''' </summary>
    Private Function ConvToGrade(ByVal Mark As Single) As String
        ' Converts mark to grade
        If Mark >= 90 And Mark <= 100 Then
            ConvToGrade = "A+"
        ElseIf Mark >= 85 And Mark < 90 Then
            ConvToGrade = "A"
        ElseIf Mark >= 80 And Mark < 85 Then
            ConvToGrade = "A-"
        ElseIf Mark >= 77 And Mark < 80 Then
            ConvToGrade = "B+"
        ElseIf Mark >= 73 And Mark < 77 Then
            ConvToGrade = "B"
        ElseIf Mark >= 70 And Mark < 73 Then
            ConvToGrade = "B-"
        ElseIf Mark >= 67 And Mark < 70 Then
            ConvToGrade = "C+"
        ElseIf Mark >= 63 And Mark < 67 Then
            ConvToGrade = "C"
        ElseIf Mark >= 60 And Mark < 63 Then
            ConvToGrade = "C-"
        ElseIf Mark >= 57 And Mark < 60 Then
            ConvToGrade = "D+"
        ElseIf Mark >= 53 And Mark < 57 Then
            ConvToGrade = "D"
        ElseIf Mark >= 50 And Mark < 53 Then
            ConvToGrade = "D-"
        ElseIf Mark > 0 And Mark < 50 Then
            ConvToGrade = "F"
        Else
            ConvToGrade = "N/A"
        End If
    End Function

    ''' <summary>
    ''' Uses the same bands as ConvToGrade except that A+ and A both give 4, so 78 gives 3.3. Marks
    ''' below 50, above 100 or at -1 give 0.
    ''' </summary>
    Private Function ConvToGpa(ByVal Mark As Single) As Single
        ' Converts mark to gpa
        If Mark >= 85 And Mark <= 100 Then
            ConvToGpa = 4
        ElseIf Mark >= 80 And Mark < 85 Then
            ConvToGpa = 3.7
        ElseIf Mark >= 77 And Mark < 80 Then
            ConvToGpa = 3.3
        ElseIf Mark >= 73 And Mark < 77 Then
            ConvToGpa = 3.0
        ElseIf Mark >= 70 And Mark < 73 Then
            ConvToGpa = 2.7
        ElseIf Mark >= 67 And Mark < 70 Then
            ConvToGpa = 2.3
        ElseIf Mark >= 63 And Mark < 67 Then
            ConvToGpa = 2.0
        ElseIf Mark >= 60 And Mark < 63 Then
            ConvToGpa = 1.7
        ElseIf Mark >= 57 And Mark < 60 Then
            ConvToGpa = 1.3
        ElseIf Mark >= 53 And Mark < 57 Then
            ConvToGpa = 1.0
        ElseIf Mark >= 50 And Mark < 53 Then
            ConvToGpa = 0.7
        Else
            ConvToGpa = 0
        End If
    End Function

    ''' <summary>
    ''' SizeChanged can fire before Load creates the grid, hence the check. The grid keeps margins
    ''' of 189 in height and 64 in width for the buttons and statistics below.
    ''' </summary>
    Private Sub MelteTec_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If Not (DataGrid Is Nothing) Then
            DataGrid.Height = Me.Size.Height - 189
            DataGrid.Width = Me.Size.Width - 64
        End If
    End Sub 'Resized the window

    ''' <summary>
    ''' The statistics groups are hidden in edit mode, so they are shown before switching. Any
    ''' failure, such as no current row or a missing table, is swallowed and the view stays on the
    ''' report card.
    ''' </summary>
    Private Sub BtnToCourse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnToCourse.Click
        ' Show groupstat if page is in other page
        GrpYourStat.Visible = True
        GrpClassStat.Visible = True

        ' Switch page to course
        Dim i As Integer
        Try
            ' The NS is read from the current row through the grid, which is bound to MainTable
            ' while this button is visible.
            i = CInt(DataGrid.Item(DataGrid.CurrentRowIndex, COL_NS))
            ChangeToTable(FindTable(i))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Trims the working set again on each timer tick, after the trim done at the end of Load.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        SaveMemory()
    End Sub

    ''' <summary>
    ''' The dialog receives the figures CrsGrpStatUpdate last stored for the shown course, together
    ''' with the overall average and the count of courses with records.
    ''' </summary>
    Private Sub BtnForecast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnForecast.Click
        ' Forecast button clicked
        Dim ForecastScreen As Forecast = New Forecast(CMark, CWt, CAvgMark, CNumCrs)
        ForecastScreen.TimerFadeIn.Enabled = True
        ForecastScreen.ShowDialog()
    End Sub

    ''' <summary>
    ''' Target needs only the current course mark and the weight completed so far.
    ''' </summary>
    Private Sub BtnTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTarget.Click
        ' Target button clicked
        Dim TargetScreen As Target = New Target(CMark, CWt)
        TargetScreen.TimerFadeIn.Enabled = True
        TargetScreen.ShowDialog()
    End Sub

    ''' <summary>
    ''' The archive copy is named by month-day-year and overwrites an archive made the same day.
    ''' Clear empties the rows of every table; the course tables are then removed.
    ''' </summary>
    Private Sub BtnArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArchive.Click
        ' Archive button clicked
        Dim ArchiveFileName As String
        Dim i As Integer
        Try
            ' Nothing changes unless the user answers Yes.
            If MsgBox("Are you sure you want to remove all records? If YES, 'data.utg' will be renamed and moved into a folder named 'Archive'. NOTE: Perform this task when a new term/session starts.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MelteTec") = MsgBoxResult.Yes Then
                ' Create 'Archive' directory if it does not exist
                If Not Directory.Exists("Archive") Then Directory.CreateDirectory("Archive")

                ' Move/Delete files
                If File.Exists("data.utg") Then
                    ' The path is relative to the working directory, and the month, day and year
                    ' are written without zero padding.
                    ArchiveFileName = "Archive\data(" & Date.Today.Month & "-" & Date.Today.Day & "-" & Date.Today.Year & ").utg"
                    File.Copy("data.utg", ArchiveFileName, True)
                    File.Delete("data.utg")

                    ' Now, delete all the information from the dataset
                    MyDataSet.Clear()
                    ' Remove the course tables and their styles, as RowDeleting does, so that new
                    ' courses' tables again follow the report card's rows
                    For i = MyDataSet.Tables.Count - 1 To 1 Step -1
                        ' Removing from the last index down keeps the indexes of the tables not
                        ' yet removed valid; each style is removed by its table's name before the
                        ' table.
                        DataGrid.TableStyles.Remove(DataGrid.TableStyles(MyDataSet.Tables(i).TableName))
                        MyDataSet.Tables.RemoveAt(i)
                    Next
                Else
                    MsgBox("Unable to remove records because 'data.utg' does not exist. It will be automatically created after you enter course information and close MelteTec.", MsgBoxStyle.Exclamation, "MelteTec")
                End If
            End If
        Catch
            MsgBox("Error removing records. Please restart MelteTec and try again.", MsgBoxStyle.Critical, "MelteTec")
            ' Setting the flag means closing will not replace data.utg.bak with data from this
            ' session.
            StartWithError = True
        End Try
    End Sub

    ''' <summary>
    ''' readme.htm is opened through the shell with its default program; a missing file or handler
    ''' throws and reaches the catch.
    ''' </summary>
    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        ' Help
        Try
            System.Diagnostics.Process.Start("readme.htm")
        Catch
            MsgBox("Error opening readme.htm. Please reinstall MelteTec to extract the original readme.htm.", MsgBoxStyle.Critical, "MelteTec")
        End Try
    End Sub
End Class
