Option Explicit On
Option Strict On
Public Class Friend_Messge_OK_Form
    '　変数定義
    Dim ptPonit_Start As Point
    Dim ptPonit_Mouse As Point
    Dim ptPonit_Top As Integer
    Dim ptPonit_Left As Integer

    '   LOAD
    Private Sub Folder_Friend_Messge_OK_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        BackColor = dtOption_Color_Form_Color
        Folder_Friend_Msg_OK_Label.BackColor = dtOption_Color_Form_Color
        Folder_Friend_Msg_Copyright_Label.BackColor = dtOption_Color_Form_Color
        Folder_Friend_Vergion_Label.BackColor = dtOption_Color_Form_Color
        ForeColor = dtOption_Color_Form_Font
        Folder_Friend_Msg_OK_Label.ForeColor = dtOption_Color_Menu_Button_Font
        Folder_Friend_Msg_Copyright_Label.ForeColor = dtOption_Color_Menu_Button_Font
        Folder_Friend_Vergion_Label.ForeColor = dtOption_Color_Menu_Button_Font
        Folder_Friend_Vergion_Label.Text = dcProgram_Msg_Title
        Folder_Friend_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail
        '　メッセージ
        Folder_Friend_Msg_OK_Label.Text = dsMsgDialog_Msg

        '   フォーム位置とOKボタンのセンター座標を算出
        ptPonit_Start = New Point(Left, Top)
        ' Adds the button's offset plus 48 and 12 to the form position, so a form at (100,200)
        ' with the button at (30,60) gives (178,272).
        ptPonit_Mouse = New Point(ptPonit_Start.X + Folder_Friend_Msg_OK_Button.Left + 48, ptPonit_Start.Y + Folder_Friend_Msg_OK_Button.Top + 12)
    End Sub
    '   OKボタンを押した場合
    Private Sub Folder_Friend_Msg_OK_Button_Click(sender As Object, e As EventArgs) Handles Folder_Friend_Msg_OK_Button.Click
        ' The answer is set before closing so that the code showing this dialog can read "OK"
        ' afterwards.
        dsMsgDialog_Anser = "OK"
        Close()
        Dispose()
    End Sub
End Class
