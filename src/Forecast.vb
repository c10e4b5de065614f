''' <summary>
''' A dialog form that projects a course's final mark and the resulting overall average. It does
''' this from a current mark, the weight already earned, the current average and a course count.
''' Editing the predicted mark or predicted weight box recalculates both projections and writes them
''' to labels, or "N/A" on bad input. The form fades in and out in steps of 0.1 opacity on two
''' timers, and it closes and disposes itself once fully faded.
''' </summary>
Public Class Forecast
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Variable Declarations "
    Private CurMark As Single
    Private CurWt As Single
    Private CurAvgMark As Single
    Private CurNumCrs As Integer

#End Region

#Region " Forecast Constructor "
    Public Sub New(ByVal Mark As Single, ByVal Wt As Single, ByVal AvgMark As Single, ByVal NumCrs As Integer)
        ' Runs the designer constructor first, so the controls exist before the values that
        ' Forecast_Load reads are stored.
        Me.New()
        Me.CurMark = Mark
        Me.CurWt = Wt
        Me.CurAvgMark = AvgMark
        Me.CurNumCrs = NumCrs
    End Sub

#End Region

#Region " Forecast Load "
    Private Sub Forecast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Display current course mark and course weight on forecast form
        If CurMark > 0 Then LblCurMark.Text = CurMark & "%"
        If CurAvgMark > 0 Then LblCurAvgMark.Text = CurAvgMark & "%"
        ' Setting this text raises TxtPreMark_TextChanged. If TxtPreWt does not yet hold a number,
        ' that pass shows N/A, and the next line recalculates.
        TxtPreMark.Text = CurMark
        ' Defaults the predicted weight to whatever remains out of 100, so the initial projection
        ' equals the current mark.
        TxtPreWt.Text = 100 - CurWt

    End Sub

#End Region

#Region " Fade In Timer "
    Private Sub TimerFadeIn_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFadeIn.Tick

        'Fade Forecast form in
        If Me.Opacity = 1 Then
            Me.TimerFadeIn.Enabled = False
            Me.TimerFadeIn.Dispose()
            Exit Sub
        ElseIf Me.Opacity < 1 Then
            Me.Opacity += 0.1
        End If

    End Sub
#End Region

#Region " Ok Button Clicked "
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click

        'Fade Forecast form out
        Me.TimerFadeOut.Enabled = True

    End Sub

#End Region

#Region " Fade Out Timer "
    Private Sub TimerFadeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFadeOut.Tick

        'Fade Forecast form out
        If Me.Opacity = 0 Then
            Me.TimerFadeOut.Enabled = False
            Me.TimerFadeOut.Dispose()
            ' Close runs before Dispose while the form is still usable. The fade timer was
            ' disposed first so no further tick fires.
            Me.Close()
            Me.Dispose()
            Exit Sub
        Else
            Me.Opacity = Me.Opacity - 0.1
        End If

    End Sub

#End Region

#Region " Changed the Predicted Mark "
    Private Sub TxtPreMark_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPreMark.TextChanged

        'Calculate new future mark
        Try
            ' A combined weight of zero or less would make the division meaningless, so the result
            ' is N/A instead.
            If CurWt + CSng(TxtPreWt.Text) > 0 Then
                ' Weighted average of current and predicted marks. For example, 80 at weight 40
                ' and 90 at weight 60 gives (3200+5400)/100 = 86.
                LblFutMark.Text = (CurMark * CurWt + CSng(TxtPreMark.Text) * CSng(TxtPreWt.Text)) / (CurWt + CSng(TxtPreWt.Text))
            Else
                LblFutMark.Text = "N/A"
            End If

            If CurNumCrs <> 0 Then
                ' Spreads the mark change across the courses. With an average of 75, 3 courses and
                ' 86 against 80, this gives 75+6/3 = 77. When the label holds "N/A", CSng throws
                ' and the Catch shows N/A.
                LblFutAvgMark.Text = CurAvgMark + (CSng(LblFutMark.Text) - CurMark) / CurNumCrs
            Else
                LblFutAvgMark.Text = CurAvgMark + (CSng(LblFutMark.Text) - CurMark)
            End If

            ' The percent signs are appended last because the line above parses LblFutMark.Text as
            ' a number.
            LblFutMark.Text &= "%"
            LblFutAvgMark.Text &= "%"

        Catch
            LblFutMark.Text = "N/A"
            LblFutAvgMark.Text = "N/A"
        End Try

    End Sub

#End Region

#Region " Changed the Predicted Weight "
    ''' <summary>
    ''' Repeats the TxtPreMark calculation so that editing either box refreshes both projections.
    ''' </summary>
    Private Sub TxtPreWt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPreWt.TextChanged

        'Calculate new future mark
        Try
            If CurWt + CSng(TxtPreWt.Text) > 0 Then
                LblFutMark.Text = (CurMark * CurWt + CSng(TxtPreMark.Text) * CSng(TxtPreWt.Text)) / (CurWt + CSng(TxtPreWt.Text))
            Else
                LblFutMark.Text = "N/A"
            End If

            If CurNumCrs <> 0 Then
                LblFutAvgMark.Text = CurAvgMark + (CSng(LblFutMark.Text) - CurMark) / CurNumCrs
            Else
                LblFutAvgMark.Text = CurAvgMark + (CSng(LblFutMark.Text) - CurMark)
            End If

            LblFutMark.Text &= "%"
            LblFutAvgMark.Text &= "%"

        Catch
            LblFutMark.Text = "N/A"
            LblFutAvgMark.Text = "N/A"
        End Try

    End Sub

#End Region

End Class
