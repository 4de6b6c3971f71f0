Public Class Friend_Messge_OK_Form
    Private Sub Folder_Friend_Messge_OK_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        TopMost = True 'このウインドウを最前面に表示'

        Folder_Friend_Vergion_Label.Text = dcProgram_Msg_Title

        Folder_Friend_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail

        Folder_Friend_Msg_OK_Label.Text = dsMsgDialog_Msg

    End Sub

    Private Sub Folder_Friend_Msg_OK_Button_Click(sender As Object, e As EventArgs) Handles Folder_Friend_Msg_OK_Button.Click

        ' Stored before Close and Dispose, so the answer is already set when the form goes away.
        dsMsgDialog_Anser = "OK"

        Close()

        Dispose()

    End Sub
End Class
