Public Class Splash
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Splash Load "
    Private Sub Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Display the program's version
        LblVersion.Text = "Version " & MelteTec.VERSION

    End Sub

#End Region

#Region " Close Timer "
    Private Sub TimerClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerClose.Tick

        'Close the splash screen after the timer's interval
        Me.TimerClose.Enabled = False
        Me.Close()

    End Sub

#End Region

End Class
