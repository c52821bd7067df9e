Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Main's default instance becomes the startup form, and closing it ends the application.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TwitterBoy.My.Forms.Main
        End Sub
    End Class
End Namespace
