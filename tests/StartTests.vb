''' <summary>
''' Checks the first start, where the splash shows the version and then closes itself, and checks
''' the arithmetic of the Forecast and Target dialogs on their own.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormStartsEmptyInEditModeAndItsSplashClosesItself()
        Using s As New Session
            s.Start()
            Dim splash As Splash = Application.OpenForms.OfType(Of Splash).Single()
            Assert.True(splash.Visible)
            Assert.Equal("Version 2.0", splash.LblVersion.Text)
            Assert.Equal("MelteTec 2.0", s.Main.Text)
            Assert.Equal(0, s.Shown.Rows.Count)
            Assert.True(s.Main.ChkMainUnlock.Checked)
            Assert.Equal("Edit Course Properties:", s.Grid.CaptionText)

            s.WaitFor(Function() splash.IsDisposed)
            Assert.True(splash.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ForecastWorksOutTheFutureCourseMarkAndAverage()
        ' A completed weight of 60 leaves 40; a predicted 90 on it gives 0.6×80 + 0.4×90 = 84, and
        ' replacing 80 by 84 in a mean of 75 over 4 courses gives (300 − 80 + 84) / 4 = 76.
        Using f As New Forecast(80, 60, 75, 4)
            f.Show()
            Assert.Equal("40", f.TxtPreWt.Text)
            f.TxtPreMark.Text = "90"
            Assert.Equal("84%", f.LblFutMark.Text)
            Assert.Equal("76%", f.LblFutAvgMark.Text)

            ' Text that is not a number gives N/A rather than an error.
            f.TxtPreMark.Text = "ninety"
            Assert.Equal("N/A", f.LblFutMark.Text)
            Assert.Equal("N/A", f.LblFutAvgMark.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TargetFindsTheMarkNeeded()
        ' Reaching 75 with 40 done at 70 needs (75 − 0.4×70) / 0.6 = 78.33 on the remaining 60.
        Using t As New Target(70, 40)
            t.Show()
            t.TxtTarMark.Text = "75"
            t.TxtTarWt.Text = "60"
            Assert.Equal(78.333, CSng(t.LblNeedMark.Text.TrimEnd("%"c)), 2)

            t.TxtTarWt.Text = ""
            Assert.Equal("N/A", t.LblNeedMark.Text)
        End Using
    End Sub

End Class
