Option Strict Off
Option Explicit On
Public Class Target
    Inherits System.Windows.Forms.Form

    Dim CurMark, CurWt As Single
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Sub New(ByVal Mark As Single, ByVal Wt As Single)
        Me.New()
        CurMark = Mark
        CurWt = Wt
    End Sub
    Private Sub TimerFadeIn_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerFadeIn.Tick
        If Me.Opacity = 1.0 Then
            TimerFadeIn.Enabled = False
            TimerFadeIn.Dispose()
        Else
            If Me.Opacity < 1.0 Then
                Me.Opacity = Me.Opacity + 0.1
            End If
        End If
    End Sub
    Private Sub TimerFadeOut_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerFadeOut.Tick
        If Me.Opacity = 0.0 Then
            TimerFadeOut.Enabled = False
            TimerFadeOut.Dispose()
            Me.Close()
            ' Closed first, which ends ShowDialog and enables the main window again, then disposed.
            Me.Dispose()
        Else
            Me.Opacity = Me.Opacity - 0.1
        End If
    End Sub
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        TimerFadeOut.Enabled = True
    End Sub
    Private Sub TxtTarMark_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTarMark.TextChanged
        Try
            ' Needed mark = (target × (w + CurWt) − CurMark × CurWt) / w. Example: CurMark 70,
            ' CurWt 40, target 75, w 60 gives (7500 − 2800) / 60 ≈ 78.33. Empty or non-numeric
            ' text makes CSng throw, so N/A shows. Single division by a weight of 0 gives Infinity
            ' or NaN instead of an error, so that weight throws here.
            If CSng(TxtTarWt.Text) = 0 Then Throw New DivideByZeroException
            LblNeedMark.Text = ((CSng(TxtTarMark.Text) * (CSng(TxtTarWt.Text) + CurWt) - CurMark * CurWt) / CSng(TxtTarWt.Text))
            LblNeedMark.Text = LblNeedMark.Text & "%"
        Catch
            LblNeedMark.Text = "N/A"
        End Try
    End Sub

    Private Sub Target_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This fires TxtTarMark_TextChanged while the weight box is still empty, giving N/A until
        ' the next line recomputes.
        TxtTarMark.Text = CStr(CurMark)
        ' The default weight is everything not yet completed.
        TxtTarWt.Text = CStr(100 - CurWt)
    End Sub

    Private Sub TxtTarWt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTarWt.TextChanged
        Try
            If CSng(TxtTarWt.Text) = 0 Then Throw New DivideByZeroException
            LblNeedMark.Text = ((CSng(TxtTarMark.Text) * (CSng(TxtTarWt.Text) + CurWt) - CurMark * CurWt) / CSng(TxtTarWt.Text))
            LblNeedMark.Text = LblNeedMark.Text & "%"
        Catch
            LblNeedMark.Text = "N/A"
        End Try
    End Sub
End Class
