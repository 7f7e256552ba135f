''' <summary>
''' On load, the splash shows its version text. Each fade tick then raises opacity by 0.02 until it
''' is fully opaque, then stops and starts the wait timer. The wait timer's first tick shows the
''' main form and closes the splash.
''' </summary>
Public Class Splash
    Public Version As String = "1.0"

    Private Sub timerFade_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerFade.Tick
        If Me.Opacity < 1 Then
            Me.Opacity += 0.02
        Else
            Me.timerFade.Stop()
            Me.timerWait.Start()
        End If
    End Sub

    Private Sub timerWait_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerWait.Tick
        Me.timerWait.Stop()
        Form1.Show()
        Me.Close()
    End Sub

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = Version
    End Sub
End Class
