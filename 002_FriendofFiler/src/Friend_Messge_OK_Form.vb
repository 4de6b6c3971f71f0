Public Class Friend_Messge_OK_Form
    ' ========================================
    '       メッセージ警告   OK ボタンのみ
    ' ========================================

    Private Sub Folder_Friend_Messge_OK_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ************************
        '   画面設定
        ' ************************
        TopMost = True
        BackColor = dtOption_Color_Form_Color
        Me.Folder_Friend_Msg_OK_Label.BackColor = dtOption_Color_Form_Color
        Me.Folder_Friend_Msg_Copyright_Label.BackColor = dtOption_Color_Form_Color
        Me.Folder_Friend_Vergion_Label.BackColor = dtOption_Color_Form_Color

        ForeColor = dtOption_Color_Form_Font
        Me.Folder_Friend_Msg_OK_Label.ForeColor = dtOption_Color_Menu_Button_Font
        Me.Folder_Friend_Msg_Copyright_Label.ForeColor = dtOption_Color_Menu_Button_Font
        Me.Folder_Friend_Vergion_Label.ForeColor = dtOption_Color_Menu_Button_Font

        ' バージョン
        Me.Folder_Friend_Vergion_Label.Text = dcProgram_Msg_Title
        ' コピーライト
        Me.Folder_Friend_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail

        ' 本文
        Me.Folder_Friend_Msg_OK_Label.Text = dsMsgDialog_Msg

    End Sub

    Private Sub Folder_Friend_Msg_OK_Button_Click(sender As Object, e As EventArgs) Handles Folder_Friend_Msg_OK_Button.Click
        ' OKボタン
        dsMsgDialog_Anser = "OK"
        ' The answer is stored before Close, so the caller can read dsMsgDialog_Anser after the
        ' form is closed and disposed.
        Me.Close()
        Me.Dispose()

    End Sub

End Class
