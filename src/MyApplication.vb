Namespace My
    ''' <summary>
    ''' The program's start: Splash is the main form and shows Form1 before it closes itself, so the
    ''' program ends only when all forms are closed.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            Me.ShutdownStyle = ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.HOF_Creator.Splash
        End Sub
    End Class
End Namespace
