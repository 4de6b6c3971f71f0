Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Friend_of_Shortcut.Friend_Main_Form
        End Sub
    End Class
End Namespace
