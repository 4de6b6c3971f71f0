Partial Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    Friend WithEvents Friend_Back_RadioButton_Dimgray As RadioButton
    Friend WithEvents Friend_Back_RadioButton_Indigo As RadioButton
    Friend WithEvents Friend_Back_RadioButton_Purple As RadioButton
    Friend WithEvents Friend_Menu_閉じる_Button As Button
    Friend WithEvents Friend_Menu_Title_Label As Label
    Friend WithEvents Friend_Color_Form_Hdr_Panel As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Friend_Tool_Msg_Timer As Timer
End Class
