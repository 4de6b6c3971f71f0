Friend Module Friend_Module_Color

#Region "Color"

    ''' <summary>入力側　フォーム　背景　色番号</summary>
    Public dtColor_Input_Form_Color_No As Integer
    ''' <summary>入力側　フォーム　背景　色名</summary>
    Public dtColor_Input_Form_Color_Name As String
    ''' <summary>入力側　フォーム　背景　の値</summary>
    Public dtColor_Input_Form_Color As Color
    ''' <summary>入力側　フォーム　背景　red 値</summary>
    Public dtColor_Input_Form_Color_R As Integer
    ''' <summary>入力側　フォーム　背景　green 値</summary>
    Public dtColor_Input_Form_Color_G As Integer
    ''' <summary>入力側　フォーム　背景　blue 値</summary>
    Public dtColor_Input_Form_Color_B As Integer
    ''' <summary>入力側　フォーム　背景　alpha 値</summary>
    Public dtColor_Input_Form_Color_A As Integer

    ''' <summary>入力側　フォーム　文字　色番号</summary>
    Public dtColor_Input_Form_Font_No As Integer
    ''' <summary>入力側　フォーム　文字　色名</summary>
    Public dtColor_Input_Form_Font_Name As String
    ''' <summary>入力側　フォーム　文字　の値</summary>
    Public dtColor_Input_Form_Font As Color
    ''' <summary>入力側　フォーム　文字　red 値</summary>
    Public dtColor_Input_Form_Font_R As Integer
    ''' <summary>入力側　フォーム　文字　green 値</summary>
    Public dtColor_Input_Form_Font_G As Integer
    ''' <summary>入力側　フォーム　文字　blue 値</summary>
    Public dtColor_Input_Form_Font_B As Integer
    ''' <summary>入力側　フォーム　文字　alpha 値</summary>
    Public dtColor_Input_Form_Font_A As Integer

    ''' <summary>入力側　フォーム　メニュー　背景　色番号</summary>
    Public dtColor_Input_Menu_Button_No As Integer
    ''' <summary>入力側　フォーム　メニュー　背景　色名</summary>
    Public dtColor_Input_Menu_Button_Name As String
    ''' <summary>入力側　フォーム　メニュー　背景　の値</summary>
    Public dtColor_Input_Menu_Button As Color
    ''' <summary>入力側　フォーム　メニュー　背景　red 値</summary>
    Public dtColor_Input_Menu_Button_R As Integer
    ''' <summary>入力側　フォーム　メニュー　背景　green 値</summary>
    Public dtColor_Input_Menu_Button_G As Integer
    ''' <summary>入力側　フォーム　メニュー　背景　blue 値</summary>
    Public dtColor_Input_Menu_Button_B As Integer
    ''' <summary>入力側　フォーム　メニュー　背景　alpha 値</summary>
    Public dtColor_Input_Menu_Button_A As Integer

    ''' <summary>入力側　フォーム　メニュー　文字　色番号</summary>
    Public dtColor_Input_Menu_Button_Font_No As Integer
    ''' <summary>入力側　フォーム　メニュー　文字　色名</summary>
    Public dtColor_Input_Menu_Button_Font_Name As String
    ''' <summary>入力側　フォーム　メニュー　文字　の値</summary>
    Public dtColor_Input_Menu_Button_Font As Color
    ''' <summary>入力側　フォーム　メニュー　文字　red 値</summary>
    Public dtColor_Input_Menu_Button_Font_R As Integer
    ''' <summary>入力側　フォーム　メニュー　文字　green 値</summary>
    Public dtColor_Input_Menu_Button_Font_G As Integer
    ''' <summary>入力側　フォーム　メニュー　文字　blue 値</summary>
    Public dtColor_Input_Menu_Button_Font_B As Integer
    ''' <summary>入力側　フォーム　メニュー　文字　alpha 値</summary>
    Public dtColor_Input_Menu_Button_Font_A As Integer

    ''' <summary>入力側　フォーム　ショートカット　背景　色番号</summary>
    Public dtColor_Input_Shcat_Button_No As Integer
    ''' <summary>入力側　フォーム　ショートカット　背景　色名</summary>
    Public dtColor_Input_Shcat_Button_Name As String
    ''' <summary>入力側　フォーム　ショートカット　背景　の値</summary>
    Public dtColor_Input_Shcat_Button As Color
    ''' <summary>入力側　フォーム　ショートカット　背景　red 値</summary>
    Public dtColor_Input_Shcat_Button_R As Integer
    ''' <summary>入力側　フォーム　ショートカット　背景　green 値</summary>
    Public dtColor_Input_Shcat_Button_G As Integer
    ''' <summary>入力側　フォーム　ショートカット　背景　blue 値</summary>
    Public dtColor_Input_Shcat_Button_B As Integer
    ''' <summary>入力側　フォーム　ショートカット　背景　alpha 値</summary>
    Public dtColor_Input_Shcat_Button_A As Integer

    ''' <summary>入力側　フォーム　ショートカット　文字　色番号</summary>
    Public dtColor_Input_Shcat_Button_Font_No As Integer
    ''' <summary>入力側　フォーム　ショートカット　文字　色名</summary>
    Public dtColor_Input_Shcat_Button_Font_Name As String
    ''' <summary>入力側　フォーム　ショートカット　文字　の値</summary>
    Public dtColor_Input_Shcat_Button_Font As Color
    ''' <summary>入力側　フォーム　ショートカット　文字　red 値</summary>
    Public dtColor_Input_Shcat_Button_Font_R As Integer
    ''' <summary>入力側　フォーム　ショートカット　文字　green 値</summary>
    Public dtColor_Input_Shcat_Button_Font_G As Integer
    ''' <summary>入力側　フォーム　ショートカット　文字　blue 値</summary>
    Public dtColor_Input_Shcat_Button_Font_B As Integer
    ''' <summary>入力側　フォーム　ショートカット　文字　alpha 値</summary>
    Public dtColor_Input_Shcat_Button_Font_A As Integer

    ''' <summary>入力側　ファイルリスト　グループ背景　色番号</summary>
    Public dtColor_Input_Index_Group_Back_No As Integer
    ''' <summary>入力側　ファイルリスト　グループ背景　色名</summary>
    Public dtColor_Input_Index_Group_Back_Name As String
    ''' <summary>入力側　ファイルリスト　グループ背景　の値</summary>
    Public dtColor_Input_Index_Group_Back As Color
    ''' <summary>入力側　ファイルリスト　グループ背景　red 値</summary>
    Public dtColor_Input_Index_Group_Back_R As Integer
    ''' <summary>入力側　ファイルリスト　グループ背景　green 値</summary>
    Public dtColor_Input_Index_Group_Back_G As Integer
    ''' <summary>入力側　ファイルリスト　グループ背景　blue 値</summary>
    Public dtColor_Input_Index_Group_Back_B As Integer
    ''' <summary>入力側　ファイルリスト　グループ背景　alpha 値</summary>
    Public dtColor_Input_Index_Group_Back_A As Integer

    ''' <summary>入力側　ファイルリスト　グループ文字　色番号</summary>
    Public dtColor_Input_Index_Group_Font_No As Integer
    ''' <summary>入力側　ファイルリスト　グループ文字　色名</summary>
    Public dtColor_Input_Index_Group_Font_Name As String
    ''' <summary>入力側　ファイルリスト　グループ文字　の値</summary>
    Public dtColor_Input_Index_Group_Font As Color
    ''' <summary>入力側　ファイルリスト　グループ文字　red 値</summary>
    Public dtColor_Input_Index_Group_Font_R As Integer
    ''' <summary>入力側　ファイルリスト　グループ文字　green 値</summary>
    Public dtColor_Input_Index_Group_Font_G As Integer
    ''' <summary>入力側　ファイルリスト　グループ文字　blue 値</summary>
    Public dtColor_Input_Index_Group_Font_B As Integer
    ''' <summary>入力側　ファイルリスト　グループ文字　alpha 値</summary>
    Public dtColor_Input_Index_Group_Font_A As Integer

    ''' <summary>入力側　ファイルリスト　フォルダー背景　色番号</summary>
    Public dtColor_Input_Index_Folder_Back_No As Integer
    ''' <summary>入力側　ファイルリスト　フォルダー背景　色名</summary>
    Public dtColor_Input_Index_Folder_Back_Name As String
    ''' <summary>入力側　ファイルリスト　フォルダー背景　の値</summary>
    Public dtColor_Input_Index_Folder_Back As Color
    ''' <summary>入力側　ファイルリスト　フォルダー背景　red 値</summary>
    Public dtColor_Input_Index_Folder_Back_R As Integer
    ''' <summary>入力側　ファイルリスト　フォルダー背景　green 値</summary>
    Public dtColor_Input_Index_Folder_Back_G As Integer
    ''' <summary>入力側　ファイルリスト　フォルダー背景　blue 値</summary>
    Public dtColor_Input_Index_Folder_Back_B As Integer
    ''' <summary>入力側　ファイルリスト　フォルダー背景　alpha 値</summary>
    Public dtColor_Input_Index_Folder_Back_A As Integer

    ''' <summary>入力側　ファイルリスト　フォルダー文字　色番号</summary>
    Public dtColor_Input_Index_Folder_Font_No As Integer
    ''' <summary>入力側　ファイルリスト　フォルダー文字　色名</summary>
    Public dtColor_Input_Index_Folder_Font_Name As String
    ''' <summary>入力側　ファイルリスト　フォルダー文字　の値</summary>
    Public dtColor_Input_Index_Folder_Font As Color
    ''' <summary>入力側　ファイルリスト　フォルダー文字　red 値</summary>
    Public dtColor_Input_Index_Folder_Font_R As Integer
    ''' <summary>入力側　ファイルリスト　フォルダー文字　green 値</summary>
    Public dtColor_Input_Index_Folder_Font_G As Integer
    ''' <summary>入力側　ファイルリスト　フォルダー文字　blue 値</summary>
    Public dtColor_Input_Index_Folder_Font_B As Integer
    ''' <summary>入力側　ファイルリスト　フォルダー文字　alpha 値</summary>
    Public dtColor_Input_Index_Folder_Font_A As Integer

    ''' <summary>入力側　ファイルリスト　ファイル背景　色番号</summary>
    Public dtColor_Input_Index_File_Back_No As Integer
    ''' <summary>入力側　ファイルリスト　ファイル背景　色名</summary>
    Public dtColor_Input_Index_File_Back_Name As String
    ''' <summary>入力側　ファイルリスト　ファイル背景　の値</summary>
    Public dtColor_Input_Index_File_Back As Color
    ''' <summary>入力側　ファイルリスト　ファイル背景　red 値</summary>
    Public dtColor_Input_Index_File_Back_R As Integer
    ''' <summary>入力側　ファイルリスト　ファイル背景　green 値</summary>
    Public dtColor_Input_Index_File_Back_G As Integer
    ''' <summary>入力側　ファイルリスト　ファイル背景　blue 値</summary>
    Public dtColor_Input_Index_File_Back_B As Integer
    ''' <summary>入力側　ファイルリスト　ファイル背景　alpha 値</summary>
    Public dtColor_Input_Index_File_Back_A As Integer

    ''' <summary>入力側　ファイルリスト　ファイル文字　色番号</summary>
    Public dtColor_Input_Index_File_Font_No As Integer
    ''' <summary>入力側　ファイルリスト　ファイル文字　色名</summary>
    Public dtColor_Input_Index_File_Font_Name As String
    ''' <summary>入力側　ファイルリスト　ファイル文字　の値</summary>
    Public dtColor_Input_Index_File_Font As Color
    ''' <summary>入力側　ファイルリスト　ファイル文字　red 値</summary>
    Public dtColor_Input_Index_File_Font_R As Integer
    ''' <summary>入力側　ファイルリスト　ファイル文字　green 値</summary>
    Public dtColor_Input_Index_File_Font_G As Integer
    ''' <summary>入力側　ファイルリスト　ファイル文字　blue 値</summary>
    Public dtColor_Input_Index_File_Font_B As Integer
    ''' <summary>入力側　ファイルリスト　ファイル文字　alpha 値</summary>
    Public dtColor_Input_Index_File_Font_A As Integer

    ''' <summary>入力側　ファイルリスト　削除背景　色番号</summary>
    Public dtColor_Input_Index_Delete_Back_No As Integer
    ''' <summary>入力側　ファイルリスト　削除背景　色名</summary>
    Public dtColor_Input_Index_Delete_Back_Name As String
    ''' <summary>入力側　ファイルリスト　削除背景　の値</summary>
    Public dtColor_Input_Index_Delete_Back As Color
    ''' <summary>入力側　ファイルリスト　削除背景　red 値</summary>
    Public dtColor_Input_Index_Delete_Back_R As Integer
    ''' <summary>入力側　ファイルリスト　削除背景　green 値</summary>
    Public dtColor_Input_Index_Delete_Back_G As Integer
    ''' <summary>入力側　ファイルリスト　削除背景　blue 値</summary>
    Public dtColor_Input_Index_Delete_Back_B As Integer
    ''' <summary>入力側　ファイルリスト　削除背景　alpha 値</summary>
    Public dtColor_Input_Index_Delete_Back_A As Integer

    ''' <summary>入力側　ファイルリスト　削除文字　色番号</summary>
    Public dtColor_Input_Index_Delete_Font_No As Integer
    ''' <summary>入力側　ファイルリスト　削除文字　色名</summary>
    Public dtColor_Input_Index_Delete_Font_Name As String
    ''' <summary>入力側　ファイルリスト　削除文字　の値</summary>
    Public dtColor_Input_Index_Delete_Font As Color
    ''' <summary>入力側　ファイルリスト　削除文字　red 値</summary>
    Public dtColor_Input_Index_Delete_Font_R As Integer
    ''' <summary>入力側　ファイルリスト　削除文字　green 値</summary>
    Public dtColor_Input_Index_Delete_Font_G As Integer
    ''' <summary>入力側　ファイルリスト　削除文字　blue 値</summary>
    Public dtColor_Input_Index_Delete_Font_B As Integer
    ''' <summary>入力側　ファイルリスト　削除文字　alpha 値</summary>
    Public dtColor_Input_Index_Delete_Font_A As Integer

    ''' <summary>入力側　ファイルリスト　保留背景　色番号</summary>
    Public dtColor_Input_Index_Hold_Back_No As Integer
    ''' <summary>入力側　ファイルリスト　保留背景　色名</summary>
    Public dtColor_Input_Index_Hold_Back_Name As String
    ''' <summary>入力側　ファイルリスト　保留背景　の値</summary>
    Public dtColor_Input_Index_Hold_Back As Color
    ''' <summary>入力側　ファイルリスト　保留背景　red 値</summary>
    Public dtColor_Input_Index_Hold_Back_R As Integer
    ''' <summary>入力側　ファイルリスト　保留背景　green 値</summary>
    Public dtColor_Input_Index_Hold_Back_G As Integer
    ''' <summary>入力側　ファイルリスト　保留背景　blue 値</summary>
    Public dtColor_Input_Index_Hold_Back_B As Integer
    ''' <summary>入力側　ファイルリスト　保留背景　alpha 値</summary>
    Public dtColor_Input_Index_Hold_Back_A As Integer

    ''' <summary>入力側　ファイルリスト　保留文字　色番号</summary>
    Public dtColor_Input_Index_Hold_Font_No As Integer
    ''' <summary>入力側　ファイルリスト　保留文字　色名</summary>
    Public dtColor_Input_Index_Hold_Font_Name As String
    ''' <summary>入力側　ファイルリスト　保留文字　の値</summary>
    Public dtColor_Input_Index_Hold_Font As Color
    ''' <summary>入力側　ファイルリスト　保留文字　red 値</summary>
    Public dtColor_Input_Index_Hold_Font_R As Integer
    ''' <summary>入力側　ファイルリスト　保留文字　green 値</summary>
    Public dtColor_Input_Index_Hold_Font_G As Integer
    ''' <summary>入力側　ファイルリスト　保留文字　blue 値</summary>
    Public dtColor_Input_Index_Hold_Font_B As Integer
    ''' <summary>入力側　ファイルリスト　保留文字　alpha 値</summary>
    Public dtColor_Input_Index_Hold_Font_A As Integer

    ''' <summary>入力側　ファイルリスト　選択背景　色番号</summary>
    Public dtColor_Input_Index_Select_Back_No As Integer
    ''' <summary>入力側　ファイルリスト　選択背景　色名</summary>
    Public dtColor_Input_Index_Select_Back_Name As String
    ''' <summary>入力側　ファイルリスト　選択背景　の値</summary>
    Public dtColor_Input_Index_Select_Back As Color
    ''' <summary>入力側　ファイルリスト　選択背景　red 値</summary>
    Public dtColor_Input_Index_Select_Back_R As Integer
    ''' <summary>入力側　ファイルリスト　選択背景　green 値</summary>
    Public dtColor_Input_Index_Select_Back_G As Integer
    ''' <summary>入力側　ファイルリスト　選択背景　blue 値</summary>
    Public dtColor_Input_Index_Select_Back_B As Integer
    ''' <summary>入力側　ファイルリスト　選択背景　alpha 値</summary>
    Public dtColor_Input_Index_Select_Back_A As Integer

    ''' <summary>入力側　ファイルリスト　選択文字　色番号</summary>
    Public dtColor_Input_Index_Select_Font_No As Integer
    ''' <summary>入力側　ファイルリスト　選択文字　色名</summary>
    Public dtColor_Input_Index_Select_Font_Name As String
    ''' <summary>入力側　ファイルリスト　選択文字　の値</summary>
    Public dtColor_Input_Index_Select_Font As Color
    ''' <summary>入力側　ファイルリスト　選択文字　red 値</summary>
    Public dtColor_Input_Index_Select_Font_R As Integer
    ''' <summary>入力側　ファイルリスト　選択文字　green 値</summary>
    Public dtColor_Input_Index_Select_Font_G As Integer
    ''' <summary>入力側　ファイルリスト　選択文字　blue 値</summary>
    Public dtColor_Input_Index_Select_Font_B As Integer
    ''' <summary>入力側　ファイルリスト　選択文字　alpha 値</summary>
    Public dtColor_Input_Index_Select_Font_A As Integer

    ''' <summary>出力側　フォーム　背景　色番号</summary>
    Public dtColor_Output_Form_Color_No As Integer
    ''' <summary>出力側　フォーム　背景　色名</summary>
    Public dtColor_Output_Form_Color_Name As String
    ''' <summary>出力側　フォーム　背景　の値</summary>
    Public dtColor_Output_Form_Color As Color
    ''' <summary>出力側　フォーム　背景　red 値</summary>
    Public dtColor_Output_Form_Color_R As Integer
    ''' <summary>出力側　フォーム　背景　green 値</summary>
    Public dtColor_Output_Form_Color_G As Integer
    ''' <summary>出力側　フォーム　背景　blue 値</summary>
    Public dtColor_Output_Form_Color_B As Integer
    ''' <summary>出力側　フォーム　背景　alpha 値</summary>
    Public dtColor_Output_Form_Color_A As Integer

    ''' <summary>出力側　フォーム　文字　色番号</summary>
    Public dtColor_Output_Form_Font_No As Integer
    ''' <summary>出力側　フォーム　文字　色名</summary>
    Public dtColor_Output_Form_Font_Name As String
    ''' <summary>出力側　フォーム　文字　の値</summary>
    Public dtColor_Output_Form_Font As Color
    ''' <summary>出力側　フォーム　文字　red 値</summary>
    Public dtColor_Output_Form_Font_R As Integer
    ''' <summary>出力側　フォーム　文字　green 値</summary>
    Public dtColor_Output_Form_Font_G As Integer
    ''' <summary>出力側　フォーム　文字　blue 値</summary>
    Public dtColor_Output_Form_Font_B As Integer
    ''' <summary>出力側　フォーム　文字　alpha 値</summary>
    Public dtColor_Output_Form_Font_A As Integer

    ''' <summary>出力側　フォーム　メニュー　背景　色番号</summary>
    Public dtColor_Output_Menu_Button_No As Integer
    ''' <summary>出力側　フォーム　メニュー　背景　色名</summary>
    Public dtColor_Output_Menu_Button_Name As String
    ''' <summary>出力側　フォーム　メニュー　背景　の値</summary>
    Public dtColor_Output_Menu_Button As Color
    ''' <summary>出力側　フォーム　メニュー　背景　red 値</summary>
    Public dtColor_Output_Menu_Button_R As Integer
    ''' <summary>出力側　フォーム　メニュー　背景　green 値</summary>
    Public dtColor_Output_Menu_Button_G As Integer
    ''' <summary>出力側　フォーム　メニュー　背景　blue 値</summary>
    Public dtColor_Output_Menu_Button_B As Integer
    ''' <summary>出力側　フォーム　メニュー　背景　alpha 値</summary>
    Public dtColor_Output_Menu_Button_A As Integer

    ''' <summary>出力側　フォーム　メニュー　文字　色番号</summary>
    Public dtColor_Output_Menu_Button_Font_No As Integer
    ''' <summary>出力側　フォーム　メニュー　文字　色名</summary>
    Public dtColor_Output_Menu_Button_Font_Name As String
    ''' <summary>出力側　フォーム　メニュー　文字　の値</summary>
    Public dtColor_Output_Menu_Button_Font As Color
    ''' <summary>出力側　フォーム　メニュー　文字　red 値</summary>
    Public dtColor_Output_Menu_Button_Font_R As Integer
    ''' <summary>出力側　フォーム　メニュー　文字　green 値</summary>
    Public dtColor_Output_Menu_Button_Font_G As Integer
    ''' <summary>出力側　フォーム　メニュー　文字　blue 値</summary>
    Public dtColor_Output_Menu_Button_Font_B As Integer
    ''' <summary>出力側　フォーム　メニュー　文字　alpha 値</summary>
    Public dtColor_Output_Menu_Button_Font_A As Integer

    ''' <summary>出力側　フォーム　ショートカット　背景　色番号</summary>
    Public dtColor_Output_Shcat_Button_No As Integer
    ''' <summary>出力側　フォーム　ショートカット　背景　色名</summary>
    Public dtColor_Output_Shcat_Button_Name As String
    ''' <summary>出力側　フォーム　ショートカット　背景　の値</summary>
    Public dtColor_Output_Shcat_Button As Color
    ''' <summary>出力側　フォーム　ショートカット　背景　red 値</summary>
    Public dtColor_Output_Shcat_Button_R As Integer
    ''' <summary>出力側　フォーム　ショートカット　背景　green 値</summary>
    Public dtColor_Output_Shcat_Button_G As Integer
    ''' <summary>出力側　フォーム　ショートカット　背景　blue 値</summary>
    Public dtColor_Output_Shcat_Button_B As Integer
    ''' <summary>出力側　フォーム　ショートカット　背景　alpha 値</summary>
    Public dtColor_Output_Shcat_Button_A As Integer

    ''' <summary>出力側　フォーム　ショートカット　文字　色番号</summary>
    Public dtColor_Output_Shcat_Button_Font_No As Integer
    ''' <summary>出力側　フォーム　ショートカット　文字　色名</summary>
    Public dtColor_Output_Shcat_Button_Font_Name As String
    ''' <summary>出力側　フォーム　ショートカット　文字　の値</summary>
    Public dtColor_Output_Shcat_Button_Font As Color
    ''' <summary>出力側　フォーム　ショートカット　文字　red 値</summary>
    Public dtColor_Output_Shcat_Button_Font_R As Integer
    ''' <summary>出力側　フォーム　ショートカット　文字　green 値</summary>
    Public dtColor_Output_Shcat_Button_Font_G As Integer
    ''' <summary>出力側　フォーム　ショートカット　文字　blue 値</summary>
    Public dtColor_Output_Shcat_Button_Font_B As Integer
    ''' <summary>出力側　フォーム　ショートカット　文字　alpha 値</summary>
    Public dtColor_Output_Shcat_Button_Font_A As Integer

    ''' <summary>出力側　ファイルリスト　グループ背景　色番号</summary>
    Public dtColor_Output_Index_Group_Back_No As Integer
    ''' <summary>出力側　ファイルリスト　グループ背景　色名</summary>
    Public dtColor_Output_Index_Group_Back_Name As String
    ''' <summary>出力側　ファイルリスト　グループ背景　の値</summary>
    Public dtColor_Output_Index_Group_Back As Color
    ''' <summary>出力側　ファイルリスト　グループ背景　red 値</summary>
    Public dtColor_Output_Index_Group_Back_R As Integer
    ''' <summary>出力側　ファイルリスト　グループ背景　green 値</summary>
    Public dtColor_Output_Index_Group_Back_G As Integer
    ''' <summary>出力側　ファイルリスト　グループ背景　blue 値</summary>
    Public dtColor_Output_Index_Group_Back_B As Integer
    ''' <summary>出力側　ファイルリスト　グループ背景　alpha 値</summary>
    Public dtColor_Output_Index_Group_Back_A As Integer

    ''' <summary>出力側　ファイルリスト　グループ文字　色番号</summary>
    Public dtColor_Output_Index_Group_Font_No As Integer
    ''' <summary>出力側　ファイルリスト　グループ文字　色名</summary>
    Public dtColor_Output_Index_Group_Font_Name As String
    ''' <summary>出力側　ファイルリスト　グループ文字　の値</summary>
    Public dtColor_Output_Index_Group_Font As Color
    ''' <summary>出力側　ファイルリスト　グループ文字　red 値</summary>
    Public dtColor_Output_Index_Group_Font_R As Integer
    ''' <summary>出力側　ファイルリスト　グループ文字　green 値</summary>
    Public dtColor_Output_Index_Group_Font_G As Integer
    ''' <summary>出力側　ファイルリスト　グループ文字　blue 値</summary>
    Public dtColor_Output_Index_Group_Font_B As Integer
    ''' <summary>出力側　ファイルリスト　グループ文字　alpha 値</summary>
    Public dtColor_Output_Index_Group_Font_A As Integer

    ''' <summary>出力側　ファイルリスト　フォルダー背景　色番号</summary>
    Public dtColor_Output_Index_Folder_Back_No As Integer
    ''' <summary>出力側　ファイルリスト　フォルダー背景　色名</summary>
    Public dtColor_Output_Index_Folder_Back_Name As String
    ''' <summary>出力側　ファイルリスト　フォルダー背景　の値</summary>
    Public dtColor_Output_Index_Folder_Back As Color
    ''' <summary>出力側　ファイルリスト　フォルダー背景　red 値</summary>
    Public dtColor_Output_Index_Folder_Back_R As Integer
    ''' <summary>出力側　ファイルリスト　フォルダー背景　green 値</summary>
    Public dtColor_Output_Index_Folder_Back_G As Integer
    ''' <summary>出力側　ファイルリスト　フォルダー背景　blue 値</summary>
    Public dtColor_Output_Index_Folder_Back_B As Integer
    ''' <summary>出力側　ファイルリスト　フォルダー背景　alpha 値</summary>
    Public dtColor_Output_Index_Folder_Back_A As Integer

    ''' <summary>出力側　ファイルリスト　フォルダー文字　色番号</summary>
    Public dtColor_Output_Index_Folder_Font_No As Integer
    ''' <summary>出力側　ファイルリスト　フォルダー文字　色名</summary>
    Public dtColor_Output_Index_Folder_Font_Name As String
    ''' <summary>出力側　ファイルリスト　フォルダー文字　の値</summary>
    Public dtColor_Output_Index_Folder_Font As Color
    ''' <summary>出力側　ファイルリスト　フォルダー文字　red 値</summary>
    Public dtColor_Output_Index_Folder_Font_R As Integer
    ''' <summary>出力側　ファイルリスト　フォルダー文字　green 値</summary>
    Public dtColor_Output_Index_Folder_Font_G As Integer
    ''' <summary>出力側　ファイルリスト　フォルダー文字　blue 値</summary>
    Public dtColor_Output_Index_Folder_Font_B As Integer
    ''' <summary>出力側　ファイルリスト　フォルダー文字　alpha 値</summary>
    Public dtColor_Output_Index_Folder_Font_A As Integer

    ''' <summary>出力側　ファイルリスト　ファイル背景　色番号</summary>
    Public dtColor_Output_Index_File_Back_No As Integer
    ''' <summary>出力側　ファイルリスト　ファイル背景　色名</summary>
    Public dtColor_Output_Index_File_Back_Name As String
    ''' <summary>出力側　ファイルリスト　ファイル背景　の値</summary>
    Public dtColor_Output_Index_File_Back As Color
    ''' <summary>出力側　ファイルリスト　ファイル背景　red 値</summary>
    Public dtColor_Output_Index_File_Back_R As Integer
    ''' <summary>出力側　ファイルリスト　ファイル背景　green 値</summary>
    Public dtColor_Output_Index_File_Back_G As Integer
    ''' <summary>出力側　ファイルリスト　ファイル背景　blue 値</summary>
    Public dtColor_Output_Index_File_Back_B As Integer
    ''' <summary>出力側　ファイルリスト　ファイル背景　alpha 値</summary>
    Public dtColor_Output_Index_File_Back_A As Integer

    ''' <summary>出力側　ファイルリスト　ファイル文字　色番号</summary>
    Public dtColor_Output_Index_File_Font_No As Integer
    ''' <summary>出力側　ファイルリスト　ファイル文字　色名</summary>
    Public dtColor_Output_Index_File_Font_Name As String
    ''' <summary>出力側　ファイルリスト　ファイル文字　の値</summary>
    Public dtColor_Output_Index_File_Font As Color
    ''' <summary>出力側　ファイルリスト　ファイル文字　red 値</summary>
    Public dtColor_Output_Index_File_Font_R As Integer
    ''' <summary>出力側　ファイルリスト　ファイル文字　green 値</summary>
    Public dtColor_Output_Index_File_Font_G As Integer
    ''' <summary>出力側　ファイルリスト　ファイル文字　blue 値</summary>
    Public dtColor_Output_Index_File_Font_B As Integer
    ''' <summary>出力側　ファイルリスト　ファイル文字　alpha 値</summary>
    Public dtColor_Output_Index_File_Font_A As Integer

    ''' <summary>出力側　ファイルリスト　削除背景　色番号</summary>
    Public dtColor_Output_Index_Delete_Back_No As Integer
    ''' <summary>出力側　ファイルリスト　削除背景　色名</summary>
    Public dtColor_Output_Index_Delete_Back_Name As String
    ''' <summary>出力側　ファイルリスト　削除背景　の値</summary>
    Public dtColor_Output_Index_Delete_Back As Color
    ''' <summary>出力側　ファイルリスト　削除背景　red 値</summary>
    Public dtColor_Output_Index_Delete_Back_R As Integer
    ''' <summary>出力側　ファイルリスト　削除背景　green 値</summary>
    Public dtColor_Output_Index_Delete_Back_G As Integer
    ''' <summary>出力側　ファイルリスト　削除背景　blue 値</summary>
    Public dtColor_Output_Index_Delete_Back_B As Integer
    ''' <summary>出力側　ファイルリスト　削除背景　alpha 値</summary>
    Public dtColor_Output_Index_Delete_Back_A As Integer

    ''' <summary>出力側　ファイルリスト　削除文字　色番号</summary>
    Public dtColor_Output_Index_Delete_Font_No As Integer
    ''' <summary>出力側　ファイルリスト　削除文字　色名</summary>
    Public dtColor_Output_Index_Delete_Font_Name As String
    ''' <summary>出力側　ファイルリスト　削除文字　の値</summary>
    Public dtColor_Output_Index_Delete_Font As Color
    ''' <summary>出力側　ファイルリスト　削除文字　red 値</summary>
    Public dtColor_Output_Index_Delete_Font_R As Integer
    ''' <summary>出力側　ファイルリスト　削除文字　green 値</summary>
    Public dtColor_Output_Index_Delete_Font_G As Integer
    ''' <summary>出力側　ファイルリスト　削除文字　blue 値</summary>
    Public dtColor_Output_Index_Delete_Font_B As Integer
    ''' <summary>出力側　ファイルリスト　削除文字　alpha 値</summary>
    Public dtColor_Output_Index_Delete_Font_A As Integer

    ''' <summary>出力側　ファイルリスト　保留背景　色番号</summary>
    Public dtColor_Output_Index_Hold_Back_No As Integer
    ''' <summary>出力側　ファイルリスト　保留背景　色名</summary>
    Public dtColor_Output_Index_Hold_Back_Name As String
    ''' <summary>出力側　ファイルリスト　保留背景　の値</summary>
    Public dtColor_Output_Index_Hold_Back As Color
    ''' <summary>出力側　ファイルリスト　保留背景　red 値</summary>
    Public dtColor_Output_Index_Hold_Back_R As Integer
    ''' <summary>出力側　ファイルリスト　保留背景　green 値</summary>
    Public dtColor_Output_Index_Hold_Back_G As Integer
    ''' <summary>出力側　ファイルリスト　保留背景　blue 値</summary>
    Public dtColor_Output_Index_Hold_Back_B As Integer
    ''' <summary>出力側　ファイルリスト　保留背景　alpha 値</summary>
    Public dtColor_Output_Index_Hold_Back_A As Integer

    ''' <summary>出力側　ファイルリスト　保留文字　色番号</summary>
    Public dtColor_Output_Index_Hold_Font_No As Integer
    ''' <summary>出力側　ファイルリスト　保留文字　色名</summary>
    Public dtColor_Output_Index_Hold_Font_Name As String
    ''' <summary>出力側　ファイルリスト　保留文字　の値</summary>
    Public dtColor_Output_Index_Hold_Font As Color
    ''' <summary>出力側　ファイルリスト　保留文字　red 値</summary>
    Public dtColor_Output_Index_Hold_Font_R As Integer
    ''' <summary>出力側　ファイルリスト　保留文字　green 値</summary>
    Public dtColor_Output_Index_Hold_Font_G As Integer
    ''' <summary>出力側　ファイルリスト　保留文字　blue 値</summary>
    Public dtColor_Output_Index_Hold_Font_B As Integer
    ''' <summary>出力側　ファイルリスト　保留文字　alpha 値</summary>
    Public dtColor_Output_Index_Hold_Font_A As Integer

    ''' <summary>出力側　ファイルリスト　選択背景　色番号</summary>
    Public dtColor_Output_Index_Select_Back_No As Integer
    ''' <summary>出力側　ファイルリスト　選択背景　色名</summary>
    Public dtColor_Output_Index_Select_Back_Name As String
    ''' <summary>出力側　ファイルリスト　選択背景　の値</summary>
    Public dtColor_Output_Index_Select_Back As Color
    ''' <summary>出力側　ファイルリスト　選択背景　red 値</summary>
    Public dtColor_Output_Index_Select_Back_R As Integer
    ''' <summary>出力側　ファイルリスト　選択背景　green 値</summary>
    Public dtColor_Output_Index_Select_Back_G As Integer
    ''' <summary>出力側　ファイルリスト　選択背景　blue 値</summary>
    Public dtColor_Output_Index_Select_Back_B As Integer
    ''' <summary>出力側　ファイルリスト　選択背景　alpha 値</summary>
    Public dtColor_Output_Index_Select_Back_A As Integer

    ''' <summary>出力側　ファイルリスト　選択文字　色番号</summary>
    Public dtColor_Output_Index_Select_Font_No As Integer
    ''' <summary>出力側　ファイルリスト　選択文字　色名</summary>
    Public dtColor_Output_Index_Select_Font_Name As String
    ''' <summary>出力側　ファイルリスト　選択文字　の値</summary>
    Public dtColor_Output_Index_Select_Font As Color
    ''' <summary>出力側　ファイルリスト　選択文字　red 値</summary>
    Public dtColor_Output_Index_Select_Font_R As Integer
    ''' <summary>出力側　ファイルリスト　選択文字　green 値</summary>
    Public dtColor_Output_Index_Select_Font_G As Integer
    ''' <summary>出力側　ファイルリスト　選択文字　blue 値</summary>
    Public dtColor_Output_Index_Select_Font_B As Integer
    ''' <summary>出力側　ファイルリスト　選択文字　alpha 値</summary>
    Public dtColor_Output_Index_Select_Font_A As Integer

#Region "初期値"

    ''' <summary>初期値　フォーム　背景　色番号</summary>
    Public dtColor_Init_Form_Color_No As Integer = 40 : Public dtColor_Init_Form_Color_Name As String = "40 DimGray" : Public dtColor_Init_Form_Color As Color = Color.DimGray : Public dtColor_Init_Form_Color_R As Integer = Color.DimGray.R : Public dtColor_Init_Form_Color_G As Integer = Color.DimGray.G : Public dtColor_Init_Form_Color_B As Integer = Color.DimGray.B : Public dtColor_Init_Form_Color_A As Integer = Color.DimGray.A
    ''' <summary>初期値　フォーム　文字　色番号</summary>
    Public dtColor_Init_Form_Font_No As Integer = 85 : Public dtColor_Init_Form_Font_Name As String = "85 MistyRose" : Public dtColor_Init_Form_Font As Color = Color.MistyRose : Public dtColor_Init_Form_Font_R As Integer = Color.MistyRose.R : Public dtColor_Init_Form_Font_G As Integer = Color.MistyRose.G : Public dtColor_Init_Form_Font_B As Integer = Color.MistyRose.B : Public dtColor_Init_Form_Font_A As Integer = Color.MistyRose.A

    ''' <summary>初期値　フォーム　メニュー　背景　色番号</summary>
    Public dtColor_Init_Menu_Button_No As Integer = 43 : Public dtColor_Init_Menu_Button_Name As String = "43 Gray" : Public dtColor_Init_Menu_Button As Color = Color.Gray : Public dtColor_Init_Menu_Button_R As Integer = Color.Gray.R : Public dtColor_Init_Menu_Button_G As Integer = Color.Gray.G : Public dtColor_Init_Menu_Button_B As Integer = Color.Gray.B : Public dtColor_Init_Menu_Button_A As Integer = Color.Gray.A
    ''' <summary>初期値　フォーム　メニュー　文字　色番号</summary>
    Public dtColor_Init_Menu_Button_Font_No As Integer = 130 : Public dtColor_Init_Menu_Button_Font_Name As String = "130 White" : Public dtColor_Init_Menu_Button_Font As Color = Color.White : Public dtColor_Init_Menu_Button_Font_R As Integer = Color.White.R : Public dtColor_Init_Menu_Button_Font_G As Integer = Color.White.G : Public dtColor_Init_Menu_Button_Font_B As Integer = Color.White.B : Public dtColor_Init_Menu_Button_Font_A As Integer = Color.White.A

    ''' <summary>初期値　フォーム　ショートカット　背景　色番号</summary>
    Public dtColor_Init_Shcat_Button_No As Integer = 73 : Public dtColor_Init_Shcat_Button_Name As String = "73 Maroon" : Public dtColor_Init_Shcat_Button As Color = Color.Maroon : Public dtColor_Init_Shcat_Button_R As Integer = Color.Maroon.R : Public dtColor_Init_Shcat_Button_G As Integer = Color.Maroon.G : Public dtColor_Init_Shcat_Button_B As Integer = Color.Maroon.B : Public dtColor_Init_Shcat_Button_A As Integer = Color.Maroon.A
    ''' <summary>初期値　フォーム　ショートカット　文字　色番号</summary>
    Public dtColor_Init_Shcat_Button_Font_No As Integer = 85 : Public dtColor_Init_Shcat_Button_Font_Name As String = "85 MistyRose" : Public dtColor_Init_Shcat_Button_Font As Color = Color.MistyRose : Public dtColor_Init_Shcat_Button_Font_R As Integer = Color.MistyRose.R : Public dtColor_Init_Shcat_Button_Font_G As Integer = Color.MistyRose.G : Public dtColor_Init_Shcat_Button_Font_B As Integer = Color.MistyRose.B : Public dtColor_Init_Shcat_Button_Font_A As Integer = Color.MistyRose.A

    ''' <summary>初期値　ファイルリスト　フォルダー背景　色番号</summary>
    Public dtColor_Init_Index_Folder_Back_No As Integer = 68 : Public dtColor_Init_Index_Folder_Back_Name As String = "68 LightYellow" : Public dtColor_Init_Index_Folder_Back As Color = Color.LightYellow : Public dtColor_Init_Index_Folder_Back_R As Integer = Color.LightYellow.R : Public dtColor_Init_Index_Folder_Back_G As Integer = Color.LightYellow.G : Public dtColor_Init_Index_Folder_Back_B As Integer = Color.LightYellow.B : Public dtColor_Init_Index_Folder_Back_A As Integer = Color.LightYellow.A
    ''' <summary>初期値　ファイルリスト　フォルダー文字　色番号</summary>
    Public dtColor_Init_Index_Folder_Font_No As Integer = 9 : Public dtColor_Init_Index_Folder_Font_Name As String = "9 Blue" : Public dtColor_Init_Index_Folder_Font As Color = Color.Blue : Public dtColor_Init_Index_Folder_Font_R As Integer = Color.Blue.R : Public dtColor_Init_Index_Folder_Font_G As Integer = Color.Blue.G : Public dtColor_Init_Index_Folder_Font_B As Integer = Color.Blue.B : Public dtColor_Init_Index_Folder_Font_A As Integer = Color.Blue.A

    ''' <summary>初期値　ファイルリスト　ファイル背景　色番号</summary>
    Public dtColor_Init_Index_File_Back_No As Integer = 85 : Public dtColor_Init_Index_File_Back_Name As String = "85 MistyRose" : Public dtColor_Init_Index_File_Back As Color = Color.MistyRose : Public dtColor_Init_Index_File_Back_R As Integer = Color.MistyRose.R : Public dtColor_Init_Index_File_Back_G As Integer = Color.MistyRose.G : Public dtColor_Init_Index_File_Back_B As Integer = Color.MistyRose.B : Public dtColor_Init_Index_File_Back_A As Integer = Color.MistyRose.A
    ''' <summary>初期値　ファイルリスト　ファイル文字　色番号</summary>
    Public dtColor_Init_Index_File_Font_No As Integer = 9 : Public dtColor_Init_Index_File_Font_Name As String = "9 Blue" : Public dtColor_Init_Index_File_Font As Color = Color.Blue : Public dtColor_Init_Index_File_Font_R As Integer = Color.Blue.R : Public dtColor_Init_Index_File_Font_G As Integer = Color.Blue.G : Public dtColor_Init_Index_File_Font_B As Integer = Color.Blue.B : Public dtColor_Init_Index_File_Font_A As Integer = Color.Blue.A

    ''' <summary>初期値　ファイルリスト　削除背景　色番号</summary>
    Public dtColor_Init_Index_Delete_Back_No As Integer = 12 : Public dtColor_Init_Index_Delete_Back_Name As String = "12 BurlyWood" : Public dtColor_Init_Index_Delete_Back As Color = Color.BurlyWood : Public dtColor_Init_Index_Delete_Back_R As Integer = Color.BurlyWood.R : Public dtColor_Init_Index_Delete_Back_G As Integer = Color.BurlyWood.G : Public dtColor_Init_Index_Delete_Back_B As Integer = Color.BurlyWood.B : Public dtColor_Init_Index_Delete_Back_A As Integer = Color.BurlyWood.A
    ''' <summary>初期値　ファイルリスト　削除文字　色番号</summary>
    Public dtColor_Init_Index_Delete_Font_No As Integer = 119 : Public dtColor_Init_Index_Delete_Font_Name As String = "119 Snow" : Public dtColor_Init_Index_Delete_Font As Color = Color.Snow : Public dtColor_Init_Index_Delete_Font_R As Integer = Color.Snow.R : Public dtColor_Init_Index_Delete_Font_G As Integer = Color.Snow.G : Public dtColor_Init_Index_Delete_Font_B As Integer = Color.Snow.B : Public dtColor_Init_Index_Delete_Font_A As Integer = Color.Snow.A

    ''' <summary>初期値　ファイルリスト　保留背景　色番号</summary>
    Public dtColor_Init_Index_Hold_Back_No As Integer = 115 : Public dtColor_Init_Index_Hold_Back_Name As String = "115 Silver" : Public dtColor_Init_Index_Hold_Back As Color = Color.Silver : Public dtColor_Init_Index_Hold_Back_R As Integer = Color.Silver.R : Public dtColor_Init_Index_Hold_Back_G As Integer = Color.Silver.G : Public dtColor_Init_Index_Hold_Back_B As Integer = Color.Silver.B : Public dtColor_Init_Index_Hold_Back_A As Integer = Color.Silver.A
    ''' <summary>初期値　ファイルリスト　保留文字　色番号</summary>
    Public dtColor_Init_Index_Hold_Font_No As Integer = 85 : Public dtColor_Init_Index_Hold_Font_Name As String = "85 MistyRose" : Public dtColor_Init_Index_Hold_Font As Color = Color.MistyRose : Public dtColor_Init_Index_Hold_Font_R As Integer = Color.MistyRose.R : Public dtColor_Init_Index_Hold_Font_G As Integer = Color.MistyRose.G : Public dtColor_Init_Index_Hold_Font_B As Integer = Color.MistyRose.B : Public dtColor_Init_Index_Hold_Font_A As Integer = Color.MistyRose.A

    ''' <summary>初期値　ファイルリスト　選択背景　色番号</summary>
    Public dtColor_Init_Index_Select_Back_No As Integer = 43 : Public dtColor_Init_Index_Select_Back_Name As String = "43 Gray" : Public dtColor_Init_Index_Select_Back As Color = Color.Gray : Public dtColor_Init_Index_Select_Back_R As Integer = Color.Gray.R : Public dtColor_Init_Index_Select_Back_G As Integer = Color.Gray.G : Public dtColor_Init_Index_Select_Back_B As Integer = Color.Gray.B : Public dtColor_Init_Index_Select_Back_A As Integer = Color.Gray.A
    ''' <summary>初期値　ファイルリスト　選択文字　色番号</summary>
    Public dtColor_Init_Index_Select_Font_No As Integer = 85 : Public dtColor_Init_Index_Select_Font_Name As String = "85 MistyRose" : Public dtColor_Init_Index_Select_Font As Color = Color.MistyRose : Public dtColor_Init_Index_Select_Font_R As Integer = Color.MistyRose.R : Public dtColor_Init_Index_Select_Font_G As Integer = Color.MistyRose.G : Public dtColor_Init_Index_Select_Font_B As Integer = Color.MistyRose.B : Public dtColor_Init_Index_Select_Font_A As Integer = Color.MistyRose.A

#End Region

#End Region

End Module
