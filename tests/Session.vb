Imports System.IO
Imports System.Reflection

''' <summary>
''' Runs MelteTec in a new working folder, as its users start it, and answers its message boxes,
''' and presses Ok on a Forecast or Target dialog once it has faded in, from a timer that ticks
''' inside their own message loops.
''' </summary>
Public Class Session
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Said As New List(Of String)
    Public Answer As String = "Yes"
    Public Dialog As Form
    Public Main As MelteTec
    Private WithEvents Clock As New Timer With {.Interval = 50}

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
        Clock.Start()
    End Sub

    Public Function Start() As MelteTec
        Main = New MelteTec
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    Public ReadOnly Property Grid As DataGridCustom
        Get
            Return CType(Main.Controls("DataGrid"), DataGridCustom)
        End Get
    End Property

    Public ReadOnly Property Shown As DataTable
        Get
            Return CType(Grid.DataSource, DataTable)
        End Get
    End Property

    ' Adds a row to the table shown, as the grid does; a cell left Nothing stays blank.
    Public Function Add(ByVal ParamArray cells() As Object) As DataRow
        Dim row As DataRow = Shown.NewRow()
        For i As Integer = 0 To cells.Length - 1
            If cells(i) IsNot Nothing Then row(i) = cells(i)
        Next
        Shown.Rows.Add(row)
        Return row
    End Function

    Public Function Course(ByVal code As Object, ByVal name As Object, Optional ByVal website As Object = Nothing) As DataRow
        Return Add(code, name, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, website)
    End Function

    Public Function Record(ByVal name As Object, ByVal mark As Object, ByVal outOf As Object, ByVal weight As Object, Optional ByVal classAvg As Object = Nothing) As DataRow
        Return Add(name, mark, outOf, Nothing, weight, classAvg)
    End Function

    ' Opens MAT101 and enters 8/10 at weight 20 with a class average of 70, and 6/10 at weight 10.
    Public Sub EnterTwoRecords()
        Start()
        Course("MAT101", "Calculus")
        Course("ENG", "English")
        Grid.CurrentRowIndex = 0
        Main.BtnToCourse.PerformClick()
        Record("A1", 8, 10, 20, 70)
        Record("A2", 6, 10, 10)
    End Sub

    ' The Delete key after a click on the row's header, handed on as Mono's message loop does.
    Public Function PressDelete(ByVal rowIndex As Integer) As Boolean
        MouseDown(rowIndex, 0, -4)
        Return PressDelete()
    End Function

    ' The Delete key handed to the control that has the focus.
    Public Function PressDelete() As Boolean
        Return Main.ActiveControl.PreProcessControlMessage(Message.Create(Main.ActiveControl.Handle, &H100, New IntPtr(Keys.Delete), IntPtr.Zero)) = PreProcessControlState.MessageProcessed
    End Function

    ' A left click on a cell of the grid.
    Public Sub ClickCell(ByVal rowIndex As Integer, ByVal column As Integer)
        MouseDown(rowIndex, column, 3)
    End Sub

    ' A left mouse-down at the given distance right of a cell's left edge; a negative one is in the row's header.
    Private Sub MouseDown(ByVal rowIndex As Integer, ByVal column As Integer, ByVal x As Integer)
        Dim bounds As Rectangle = Grid.GetCellBounds(rowIndex, column)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, New Object() {New MouseEventArgs(MouseButtons.Left, 1, bounds.X + x, bounds.Y + 3, 0)})
    End Sub

    ' The grid as it is drawn on the screen.
    Public Function Picture() As Bitmap
        Dim drawn As New Bitmap(Grid.Width, Grid.Height)
        Grid.DrawToBitmap(drawn, New Rectangle(Point.Empty, drawn.Size))
        Return drawn
    End Function

    ' Pumps messages until the condition holds or the seconds run out.
    Public Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim deadline As Date = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each open As Form In Application.OpenForms
            If open.GetType().Name = "MessageBoxForm" Then
                Said.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                For Each button As Control In open.Controls
                    If button.Text.Replace("&", "") = Answer OrElse button.Text = "OK" Then
                        CType(button, Button).PerformClick()
                        Exit Sub
                    End If
                Next
            ElseIf open.Modal AndAlso open.Opacity = 1 AndAlso Dialog IsNot open Then
                Dialog = open
                CType(open.Controls("BtnOk"), Button).PerformClick()
                Exit Sub
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then Main.Close()
        Clock.Dispose()
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            open.Dispose()
        Next
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(Folder, True)
    End Sub
End Class
