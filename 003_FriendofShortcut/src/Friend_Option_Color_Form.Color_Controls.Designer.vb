Partial Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    Friend WithEvents Friend_Menu_反映_Button As Button
    Friend WithEvents Friend_Menu_初期設定_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_Menu As GroupBox
    Friend WithEvents Friend_Color_Shcat_Image_Button As Button
    Friend WithEvents Friend_Color_Menu_Image_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_Short As GroupBox
    Friend WithEvents Friend_Color_Shcat_Reset_Button As Button
    Friend WithEvents Friend_Color_Shcat_Update_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Sub_Color_Menu As GroupBox
    Friend WithEvents Friend_Color_Menu_Reset_Button As Button
    Friend WithEvents Friend_Color_Menu_Update_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_Index As GroupBox
    Friend WithEvents Friend_Color_Index_Hold_Image_Button As Button
    Friend WithEvents Friend_Color_Index_Delete_Image_Button As Button
    Friend WithEvents Friend_Color_Index_Select_Image_Button As Button
    Friend WithEvents Friend_Color_Index_File_Image_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_Hold As GroupBox
    Friend WithEvents Friend_Color_Index_Hold_Reset_Button As Button
    Friend WithEvents Friend_Color_Index_Hold_Update_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_Delete As GroupBox
    Friend WithEvents Friend_Color_Index_Delete_Reset_Button As Button
    Friend WithEvents Friend_Color_Index_Delete_Update_Button As Button
    Friend WithEvents Friend_Color_Index_Folder_Image_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_Select As GroupBox
    Friend WithEvents Friend_Color_Index_Select_Reset_Button As Button
    Friend WithEvents Friend_Color_Index_Select_Update_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_File As GroupBox
    Friend WithEvents Friend_Color_Index_File_Reset_Button As Button
    Friend WithEvents Friend_Color_Index_File_Update_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_Folder As GroupBox
    Friend WithEvents Friend_Color_Index_Folder_Reset_Button As Button
    Friend WithEvents Friend_Color_Index_Folder_Update_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Color_Form As GroupBox
    Friend WithEvents Friend_Color_Form_Update_Button As Button
    Friend WithEvents Friend_Color_Form_Image_Button As Button
    Friend WithEvents Friend_Color_GroupBox_Fome_Color As GroupBox
    Friend WithEvents Friend_Back_RadioButton_その他 As RadioButton
    Friend WithEvents Friend_Back_RadioButton_Navy As RadioButton
End Class
