Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Friend_of_Shortcut_Key_Help.Friend_Help_Key_Form
        End Sub
    End Class
End Namespace
