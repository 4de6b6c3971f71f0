Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Friend_of_Filer.Friend_Main_Filer_Form
        End Sub
    End Class
End Namespace
