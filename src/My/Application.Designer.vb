Namespace My
    ' Starts the program on the settings and connection window, with the My.Forms default
    ' instances that every window uses to reach the others.
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.SaveMySettingsOnExit = True
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ClimaPDC.impostazioni
        End Sub
    End Class
End Namespace
