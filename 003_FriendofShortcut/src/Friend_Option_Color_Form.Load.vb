' Sets up the color options form when it loads. It paints the form and its command buttons with
' the current option colors, keeps the window on top, and reads the saved colors and fonts through
' Friend_Module_Registry. The loaded dtOption values are copied field by field into the
' dtColor_Input set, and from there into the dtColor_Output set, so both sets start out equal. The
' Output set then drives the sample buttons that preview each area. The handler also fixes the tab
' order, places the window at the top edge at the horizontal position given by
' dtColor_Form_Call_Left, records two reference points, and moves dtColor_Form_Status from "INIT"
' to "OPEN" as its last step.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Partial Public Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

#Region "フォームロード"

    ''' <summary>
    ''' Runs once per form instance through the Load event, before the form is first shown. Its
    ''' steps run in a fixed order: styling of the command buttons, registry read, radio selection,
    ''' Input copy, Output copy, preview colors, tab order, then placement. Later steps read values
    ''' set by earlier ones, so moving the registry call below the copy blocks, or the Output block
    ''' above the Input block, would carry stale values into the previews.
    ''' </summary>
    Private Sub Friend_Menu_Color_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Child controls that do not set their own BackColor or ForeColor take these two from the
        ' form, so labels, radio buttons and group boxes follow them unless the designer overrides
        ' them. A form rejects a BackColor with alpha below 255 by throwing an exception, so the
        ' stored form color must be fully opaque.
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        ' All eighteen command buttons from here down get the same pair,
        ' dtOption_Color_Menu_Button and its font color, so they look uniform. These are the
        ' dtOption values held before the registry read further down, and nothing later in this
        ' handler repaints these buttons.
        Friend_Menu_反映_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_反映_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Menu_閉じる_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_閉じる_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Menu_初期設定_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_初期設定_Button.ForeColor = dtOption_Color_Menu_Button_Font

        ' From here on the buttons come in Update and Reset pairs for each area, while Form_Update
        ' stands alone.
        Friend_Color_Form_Update_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Form_Update_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Menu_Update_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Menu_Update_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Menu_Reset_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Menu_Reset_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Shcat_Update_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Shcat_Update_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Shcat_Reset_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Shcat_Reset_Button.ForeColor = dtOption_Color_Menu_Button_Font

        ' The five index areas, folder, file, select, delete and hold, follow the same pattern,
        ' with two buttons each.
        Friend_Color_Index_Folder_Update_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_Folder_Update_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_Folder_Reset_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_Folder_Reset_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_File_Update_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_File_Update_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_File_Reset_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_File_Reset_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_Select_Update_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_Select_Update_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_Select_Reset_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_Select_Reset_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_Delete_Update_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_Delete_Update_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_Delete_Reset_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_Delete_Reset_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_Hold_Update_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_Hold_Update_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Color_Index_Hold_Reset_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Index_Hold_Reset_Button.ForeColor = dtOption_Color_Menu_Button_Font

        'フォームを最前面に表示する
        Me.TopMost = True
        'メニュー初期位置
        dtColor_Form_Top = 0
        ' The status stays "INIT" for the whole body and becomes "OPEN" only at the last line, so
        ' any code that reads dtColor_Form_Status while the radio buttons and colors are set here
        ' sees "INIT".
        dtColor_Form_Status = "INIT"
        ' Only the horizontal position comes from the caller's value. The vertical position has
        ' just been forced to 0, so the window always opens at the top edge of the screen.
        dtColor_Form_Left = dtColor_Form_Call_Left
        'レジストリから色、フォントのデータを導入
        Call Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Input()

        ' dtOption_Select_01 is read after the registry call and picks one of five background
        ' choices, 0 to 4. Setting Checked on one radio button clears the others in the same
        ' container and raises CheckedChanged where the state changes. Any other value matches no
        ' Case, so no radio button is changed and the designer's checked state stays.
        Select Case dtOption_Select_01
            Case 0
                Friend_Back_RadioButton_Dimgray.Checked = True
            Case 1
                Friend_Back_RadioButton_Indigo.Checked = True
            Case 2
                Friend_Back_RadioButton_Purple.Checked = True
            Case 3
                Friend_Back_RadioButton_Navy.Checked = True
            Case 4
                Friend_Back_RadioButton_その他.Checked = True
        End Select

        'レジストリの色、フォントのデータをモジュールに転記
        dtColor_Input_Form_Color_No = dtOption_Color_Form_Color_No
        ' Each of the eight areas (form, menu button, Shcat button and five index states) has two
        ' entries, a back color and a font color. Each entry has seven fields: No, Name, the Color
        ' value and its R, G, B and A components, which gives 112 assignments in this block. The
        ' components are copied as stored, not recomputed from the Color, so any mismatch between
        ' them is carried along unchanged.
        dtColor_Input_Form_Color_Name = dtOption_Color_Form_Color_Name
        dtColor_Input_Form_Color = dtOption_Color_Form_Color
        dtColor_Input_Form_Color_R = dtOption_Color_Form_Color_R
        dtColor_Input_Form_Color_G = dtOption_Color_Form_Color_G
        dtColor_Input_Form_Color_B = dtOption_Color_Form_Color_B
        dtColor_Input_Form_Color_A = dtOption_Color_Form_Color_A
        dtColor_Input_Form_Font_No = dtOption_Color_Form_Font_No
        dtColor_Input_Form_Font_Name = dtOption_Color_Form_Font_Name
        ' Although its name says Font, Form_Font holds a color: it is the same kind of value
        ' assigned to Me.ForeColor at the top of this handler.
        dtColor_Input_Form_Font = dtOption_Color_Form_Font
        dtColor_Input_Form_Font_R = dtOption_Color_Form_Font_R
        dtColor_Input_Form_Font_G = dtOption_Color_Form_Font_G
        dtColor_Input_Form_Font_B = dtOption_Color_Form_Font_B
        dtColor_Input_Form_Font_A = dtOption_Color_Form_Font_A
        dtColor_Input_Menu_Button_No = dtOption_Color_Menu_Button_No
        dtColor_Input_Menu_Button_Name = dtOption_Color_Menu_Button_Name
        dtColor_Input_Menu_Button = dtOption_Color_Menu_Button
        dtColor_Input_Menu_Button_R = dtOption_Color_Menu_Button_R
        dtColor_Input_Menu_Button_G = dtOption_Color_Menu_Button_G
        dtColor_Input_Menu_Button_B = dtOption_Color_Menu_Button_B
        dtColor_Input_Menu_Button_A = dtOption_Color_Menu_Button_A
        dtColor_Input_Menu_Button_Font_No = dtOption_Color_Menu_Button_Font_No
        dtColor_Input_Menu_Button_Font_Name = dtOption_Color_Menu_Button_Font_Name
        dtColor_Input_Menu_Button_Font = dtOption_Color_Menu_Button_Font
        dtColor_Input_Menu_Button_Font_R = dtOption_Color_Menu_Button_Font_R
        dtColor_Input_Menu_Button_Font_G = dtOption_Color_Menu_Button_Font_G
        dtColor_Input_Menu_Button_Font_B = dtOption_Color_Menu_Button_Font_B
        dtColor_Input_Menu_Button_Font_A = dtOption_Color_Menu_Button_Font_A
        dtColor_Input_Shcat_Button_No = dtOption_Color_Shcat_Button_No
        dtColor_Input_Shcat_Button_Name = dtOption_Color_Shcat_Button_Name
        dtColor_Input_Shcat_Button = dtOption_Color_Shcat_Button
        dtColor_Input_Shcat_Button_R = dtOption_Color_Shcat_Button_R
        dtColor_Input_Shcat_Button_G = dtOption_Color_Shcat_Button_G
        dtColor_Input_Shcat_Button_B = dtOption_Color_Shcat_Button_B
        dtColor_Input_Shcat_Button_A = dtOption_Color_Shcat_Button_A
        dtColor_Input_Shcat_Button_Font_No = dtOption_Color_Shcat_Button_Font_No
        dtColor_Input_Shcat_Button_Font_Name = dtOption_Color_Shcat_Button_Font_Name
        dtColor_Input_Shcat_Button_Font = dtOption_Color_Shcat_Button_Font
        dtColor_Input_Shcat_Button_Font_R = dtOption_Color_Shcat_Button_Font_R
        dtColor_Input_Shcat_Button_Font_G = dtOption_Color_Shcat_Button_Font_G
        dtColor_Input_Shcat_Button_Font_B = dtOption_Color_Shcat_Button_Font_B
        dtColor_Input_Shcat_Button_Font_A = dtOption_Color_Shcat_Button_Font_A
        dtColor_Input_Index_Folder_Back_No = dtOption_Color_Index_Folder_Back_No
        dtColor_Input_Index_Folder_Back_Name = dtOption_Color_Index_Folder_Back_Name
        ' The index areas use the suffix Back for the background entry, where the form uses Color
        ' and the buttons use the bare name. A new field has to be added under the matching name
        ' in the dtOption, Input and Output sets alike.
        dtColor_Input_Index_Folder_Back = dtOption_Color_Index_Folder_Back
        dtColor_Input_Index_Folder_Back_R = dtOption_Color_Index_Folder_Back_R
        dtColor_Input_Index_Folder_Back_G = dtOption_Color_Index_Folder_Back_G
        dtColor_Input_Index_Folder_Back_B = dtOption_Color_Index_Folder_Back_B
        dtColor_Input_Index_Folder_Back_A = dtOption_Color_Index_Folder_Back_A
        dtColor_Input_Index_Folder_Font_No = dtOption_Color_Index_Folder_Font_No
        dtColor_Input_Index_Folder_Font_Name = dtOption_Color_Index_Folder_Font_Name
        dtColor_Input_Index_Folder_Font = dtOption_Color_Index_Folder_Font
        dtColor_Input_Index_Folder_Font_R = dtOption_Color_Index_Folder_Font_R
        dtColor_Input_Index_Folder_Font_G = dtOption_Color_Index_Folder_Font_G
        dtColor_Input_Index_Folder_Font_B = dtOption_Color_Index_Folder_Font_B
        dtColor_Input_Index_Folder_Font_A = dtOption_Color_Index_Folder_Font_A
        dtColor_Input_Index_File_Back_No = dtOption_Color_Index_File_Back_No
        dtColor_Input_Index_File_Back_Name = dtOption_Color_Index_File_Back_Name
        dtColor_Input_Index_File_Back = dtOption_Color_Index_File_Back
        dtColor_Input_Index_File_Back_R = dtOption_Color_Index_File_Back_R
        dtColor_Input_Index_File_Back_G = dtOption_Color_Index_File_Back_G
        dtColor_Input_Index_File_Back_B = dtOption_Color_Index_File_Back_B
        dtColor_Input_Index_File_Back_A = dtOption_Color_Index_File_Back_A
        dtColor_Input_Index_File_Font_No = dtOption_Color_Index_File_Font_No
        dtColor_Input_Index_File_Font_Name = dtOption_Color_Index_File_Font_Name
        dtColor_Input_Index_File_Font = dtOption_Color_Index_File_Font
        dtColor_Input_Index_File_Font_R = dtOption_Color_Index_File_Font_R
        dtColor_Input_Index_File_Font_G = dtOption_Color_Index_File_Font_G
        dtColor_Input_Index_File_Font_B = dtOption_Color_Index_File_Font_B
        dtColor_Input_Index_File_Font_A = dtOption_Color_Index_File_Font_A
        dtColor_Input_Index_Delete_Back_No = dtOption_Color_Index_Delete_Back_No
        dtColor_Input_Index_Delete_Back_Name = dtOption_Color_Index_Delete_Back_Name
        dtColor_Input_Index_Delete_Back = dtOption_Color_Index_Delete_Back
        dtColor_Input_Index_Delete_Back_R = dtOption_Color_Index_Delete_Back_R
        dtColor_Input_Index_Delete_Back_G = dtOption_Color_Index_Delete_Back_G
        dtColor_Input_Index_Delete_Back_B = dtOption_Color_Index_Delete_Back_B
        dtColor_Input_Index_Delete_Back_A = dtOption_Color_Index_Delete_Back_A
        dtColor_Input_Index_Delete_Font_No = dtOption_Color_Index_Delete_Font_No
        dtColor_Input_Index_Delete_Font_Name = dtOption_Color_Index_Delete_Font_Name
        dtColor_Input_Index_Delete_Font = dtOption_Color_Index_Delete_Font
        dtColor_Input_Index_Delete_Font_R = dtOption_Color_Index_Delete_Font_R
        dtColor_Input_Index_Delete_Font_G = dtOption_Color_Index_Delete_Font_G
        dtColor_Input_Index_Delete_Font_B = dtOption_Color_Index_Delete_Font_B
        dtColor_Input_Index_Delete_Font_A = dtOption_Color_Index_Delete_Font_A
        dtColor_Input_Index_Hold_Back_No = dtOption_Color_Index_Hold_Back_No
        dtColor_Input_Index_Hold_Back_Name = dtOption_Color_Index_Hold_Back_Name
        dtColor_Input_Index_Hold_Back = dtOption_Color_Index_Hold_Back
        dtColor_Input_Index_Hold_Back_R = dtOption_Color_Index_Hold_Back_R
        dtColor_Input_Index_Hold_Back_G = dtOption_Color_Index_Hold_Back_G
        dtColor_Input_Index_Hold_Back_B = dtOption_Color_Index_Hold_Back_B
        dtColor_Input_Index_Hold_Back_A = dtOption_Color_Index_Hold_Back_A
        dtColor_Input_Index_Hold_Font_No = dtOption_Color_Index_Hold_Font_No
        dtColor_Input_Index_Hold_Font_Name = dtOption_Color_Index_Hold_Font_Name
        dtColor_Input_Index_Hold_Font = dtOption_Color_Index_Hold_Font
        dtColor_Input_Index_Hold_Font_R = dtOption_Color_Index_Hold_Font_R
        dtColor_Input_Index_Hold_Font_G = dtOption_Color_Index_Hold_Font_G
        dtColor_Input_Index_Hold_Font_B = dtOption_Color_Index_Hold_Font_B
        dtColor_Input_Index_Hold_Font_A = dtOption_Color_Index_Hold_Font_A
        dtColor_Input_Index_Select_Back_No = dtOption_Color_Index_Select_Back_No
        dtColor_Input_Index_Select_Back_Name = dtOption_Color_Index_Select_Back_Name
        dtColor_Input_Index_Select_Back = dtOption_Color_Index_Select_Back
        dtColor_Input_Index_Select_Back_R = dtOption_Color_Index_Select_Back_R
        dtColor_Input_Index_Select_Back_G = dtOption_Color_Index_Select_Back_G
        dtColor_Input_Index_Select_Back_B = dtOption_Color_Index_Select_Back_B
        dtColor_Input_Index_Select_Back_A = dtOption_Color_Index_Select_Back_A
        dtColor_Input_Index_Select_Font_No = dtOption_Color_Index_Select_Font_No
        dtColor_Input_Index_Select_Font_Name = dtOption_Color_Index_Select_Font_Name
        dtColor_Input_Index_Select_Font = dtOption_Color_Index_Select_Font
        dtColor_Input_Index_Select_Font_R = dtOption_Color_Index_Select_Font_R
        dtColor_Input_Index_Select_Font_G = dtOption_Color_Index_Select_Font_G
        dtColor_Input_Index_Select_Font_B = dtOption_Color_Index_Select_Font_B
        dtColor_Input_Index_Select_Font_A = dtOption_Color_Index_Select_Font_A

        '受け渡し用フォームメニュー色、フォントのデータにコピー
        dtColor_Output_Form_Color_No = dtColor_Input_Form_Color_No
        dtColor_Output_Form_Color_Name = dtColor_Input_Form_Color_Name
        dtColor_Output_Form_Color = dtColor_Input_Form_Color
        dtColor_Output_Form_Color_R = dtColor_Input_Form_Color_R
        dtColor_Output_Form_Color_G = dtColor_Input_Form_Color_G
        dtColor_Output_Form_Color_B = dtColor_Input_Form_Color_B
        dtColor_Output_Form_Color_A = dtColor_Input_Form_Color_A
        dtColor_Output_Form_Font_No = dtColor_Input_Form_Font_No
        dtColor_Output_Form_Font_Name = dtColor_Input_Form_Font_Name
        dtColor_Output_Form_Font = dtColor_Input_Form_Font
        dtColor_Output_Form_Font_R = dtColor_Input_Form_Font_R
        dtColor_Output_Form_Font_G = dtColor_Input_Form_Font_G
        dtColor_Output_Form_Font_B = dtColor_Input_Form_Font_B
        dtColor_Output_Form_Font_A = dtColor_Input_Form_Font_A
        dtColor_Output_Menu_Button_No = dtColor_Input_Menu_Button_No
        dtColor_Output_Menu_Button_Name = dtColor_Input_Menu_Button_Name
        dtColor_Output_Menu_Button = dtColor_Input_Menu_Button
        dtColor_Output_Menu_Button_R = dtColor_Input_Menu_Button_R
        dtColor_Output_Menu_Button_G = dtColor_Input_Menu_Button_G
        dtColor_Output_Menu_Button_B = dtColor_Input_Menu_Button_B
        dtColor_Output_Menu_Button_A = dtColor_Input_Menu_Button_A
        dtColor_Output_Menu_Button_Font_No = dtColor_Input_Menu_Button_Font_No
        dtColor_Output_Menu_Button_Font_Name = dtColor_Input_Menu_Button_Font_Name
        dtColor_Output_Menu_Button_Font = dtColor_Input_Menu_Button_Font
        dtColor_Output_Menu_Button_Font_R = dtColor_Input_Menu_Button_Font_R
        dtColor_Output_Menu_Button_Font_G = dtColor_Input_Menu_Button_Font_G
        dtColor_Output_Menu_Button_Font_B = dtColor_Input_Menu_Button_Font_B
        dtColor_Output_Menu_Button_Font_A = dtColor_Input_Menu_Button_Font_A
        dtColor_Output_Shcat_Button_No = dtColor_Input_Shcat_Button_No
        dtColor_Output_Shcat_Button_Name = dtColor_Input_Shcat_Button_Name
        dtColor_Output_Shcat_Button = dtColor_Input_Shcat_Button
        dtColor_Output_Shcat_Button_R = dtColor_Input_Shcat_Button_R
        dtColor_Output_Shcat_Button_G = dtColor_Input_Shcat_Button_G
        dtColor_Output_Shcat_Button_B = dtColor_Input_Shcat_Button_B
        dtColor_Output_Shcat_Button_A = dtColor_Input_Shcat_Button_A
        dtColor_Output_Shcat_Button_Font_No = dtColor_Input_Shcat_Button_Font_No
        dtColor_Output_Shcat_Button_Font_Name = dtColor_Input_Shcat_Button_Font_Name
        dtColor_Output_Shcat_Button_Font = dtColor_Input_Shcat_Button_Font
        dtColor_Output_Shcat_Button_Font_R = dtColor_Input_Shcat_Button_Font_R
        dtColor_Output_Shcat_Button_Font_G = dtColor_Input_Shcat_Button_Font_G
        dtColor_Output_Shcat_Button_Font_B = dtColor_Input_Shcat_Button_Font_B
        dtColor_Output_Shcat_Button_Font_A = dtColor_Input_Shcat_Button_Font_A
        dtColor_Output_Index_Folder_Back_No = dtColor_Input_Index_Folder_Back_No
        dtColor_Output_Index_Folder_Back_Name = dtColor_Input_Index_Folder_Back_Name
        dtColor_Output_Index_Folder_Back = dtColor_Input_Index_Folder_Back
        dtColor_Output_Index_Folder_Back_R = dtColor_Input_Index_Folder_Back_R
        dtColor_Output_Index_Folder_Back_G = dtColor_Input_Index_Folder_Back_G
        dtColor_Output_Index_Folder_Back_B = dtColor_Input_Index_Folder_Back_B
        dtColor_Output_Index_Folder_Back_A = dtColor_Input_Index_Folder_Back_A
        dtColor_Output_Index_Folder_Font_No = dtColor_Input_Index_Folder_Font_No
        dtColor_Output_Index_Folder_Font_Name = dtColor_Input_Index_Folder_Font_Name
        dtColor_Output_Index_Folder_Font = dtColor_Input_Index_Folder_Font
        dtColor_Output_Index_Folder_Font_R = dtColor_Input_Index_Folder_Font_R
        dtColor_Output_Index_Folder_Font_G = dtColor_Input_Index_Folder_Font_G
        dtColor_Output_Index_Folder_Font_B = dtColor_Input_Index_Folder_Font_B
        dtColor_Output_Index_Folder_Font_A = dtColor_Input_Index_Folder_Font_A
        dtColor_Output_Index_File_Back_No = dtColor_Input_Index_File_Back_No
        dtColor_Output_Index_File_Back_Name = dtColor_Input_Index_File_Back_Name
        dtColor_Output_Index_File_Back = dtColor_Input_Index_File_Back
        dtColor_Output_Index_File_Back_R = dtColor_Input_Index_File_Back_R
        dtColor_Output_Index_File_Back_G = dtColor_Input_Index_File_Back_G
        dtColor_Output_Index_File_Back_B = dtColor_Input_Index_File_Back_B
        dtColor_Output_Index_File_Back_A = dtColor_Input_Index_File_Back_A
        dtColor_Output_Index_File_Font_No = dtColor_Input_Index_File_Font_No
        dtColor_Output_Index_File_Font_Name = dtColor_Input_Index_File_Font_Name
        dtColor_Output_Index_File_Font = dtColor_Input_Index_File_Font
        dtColor_Output_Index_File_Font_R = dtColor_Input_Index_File_Font_R
        dtColor_Output_Index_File_Font_G = dtColor_Input_Index_File_Font_G
        dtColor_Output_Index_File_Font_B = dtColor_Input_Index_File_Font_B
        dtColor_Output_Index_File_Font_A = dtColor_Input_Index_File_Font_A
        dtColor_Output_Index_Delete_Back_No = dtColor_Input_Index_Delete_Back_No
        dtColor_Output_Index_Delete_Back_Name = dtColor_Input_Index_Delete_Back_Name
        dtColor_Output_Index_Delete_Back = dtColor_Input_Index_Delete_Back
        dtColor_Output_Index_Delete_Back_R = dtColor_Input_Index_Delete_Back_R
        dtColor_Output_Index_Delete_Back_G = dtColor_Input_Index_Delete_Back_G
        dtColor_Output_Index_Delete_Back_B = dtColor_Input_Index_Delete_Back_B
        dtColor_Output_Index_Delete_Back_A = dtColor_Input_Index_Delete_Back_A
        dtColor_Output_Index_Delete_Font_No = dtColor_Input_Index_Delete_Font_No
        dtColor_Output_Index_Delete_Font_Name = dtColor_Input_Index_Delete_Font_Name
        dtColor_Output_Index_Delete_Font = dtColor_Input_Index_Delete_Font
        dtColor_Output_Index_Delete_Font_R = dtColor_Input_Index_Delete_Font_R
        dtColor_Output_Index_Delete_Font_G = dtColor_Input_Index_Delete_Font_G
        dtColor_Output_Index_Delete_Font_B = dtColor_Input_Index_Delete_Font_B
        dtColor_Output_Index_Delete_Font_A = dtColor_Input_Index_Delete_Font_A
        dtColor_Output_Index_Hold_Back_No = dtColor_Input_Index_Hold_Back_No
        dtColor_Output_Index_Hold_Back_Name = dtColor_Input_Index_Hold_Back_Name
        dtColor_Output_Index_Hold_Back = dtColor_Input_Index_Hold_Back
        dtColor_Output_Index_Hold_Back_R = dtColor_Input_Index_Hold_Back_R
        dtColor_Output_Index_Hold_Back_G = dtColor_Input_Index_Hold_Back_G
        dtColor_Output_Index_Hold_Back_B = dtColor_Input_Index_Hold_Back_B
        dtColor_Output_Index_Hold_Back_A = dtColor_Input_Index_Hold_Back_A
        dtColor_Output_Index_Hold_Font_No = dtColor_Input_Index_Hold_Font_No
        dtColor_Output_Index_Hold_Font_Name = dtColor_Input_Index_Hold_Font_Name
        dtColor_Output_Index_Hold_Font = dtColor_Input_Index_Hold_Font
        dtColor_Output_Index_Hold_Font_R = dtColor_Input_Index_Hold_Font_R
        dtColor_Output_Index_Hold_Font_G = dtColor_Input_Index_Hold_Font_G
        dtColor_Output_Index_Hold_Font_B = dtColor_Input_Index_Hold_Font_B
        dtColor_Output_Index_Hold_Font_A = dtColor_Input_Index_Hold_Font_A
        dtColor_Output_Index_Select_Back_No = dtColor_Input_Index_Select_Back_No
        dtColor_Output_Index_Select_Back_Name = dtColor_Input_Index_Select_Back_Name
        dtColor_Output_Index_Select_Back = dtColor_Input_Index_Select_Back
        dtColor_Output_Index_Select_Back_R = dtColor_Input_Index_Select_Back_R
        dtColor_Output_Index_Select_Back_G = dtColor_Input_Index_Select_Back_G
        dtColor_Output_Index_Select_Back_B = dtColor_Input_Index_Select_Back_B
        dtColor_Output_Index_Select_Back_A = dtColor_Input_Index_Select_Back_A
        dtColor_Output_Index_Select_Font_No = dtColor_Input_Index_Select_Font_No
        dtColor_Output_Index_Select_Font_Name = dtColor_Input_Index_Select_Font_Name
        dtColor_Output_Index_Select_Font = dtColor_Input_Index_Select_Font
        dtColor_Output_Index_Select_Font_R = dtColor_Input_Index_Select_Font_R
        dtColor_Output_Index_Select_Font_G = dtColor_Input_Index_Select_Font_G
        dtColor_Output_Index_Select_Font_B = dtColor_Input_Index_Select_Font_B
        dtColor_Output_Index_Select_Font_A = dtColor_Input_Index_Select_Font_A

        'レジストリから出力された色データをボタンに反映
        Friend_Color_Form_Image_Button.BackColor = dtColor_Output_Form_Color
        ' The previews read the Output set, while the form and command buttons above read dtOption
        ' before the registry call. The two can therefore differ on first display: the previews
        ' show the values just loaded, and the command buttons show the values held before that
        ' read.
        Friend_Color_Form_Image_Button.ForeColor = dtColor_Output_Form_Font
        Friend_Color_Menu_Image_Button.BackColor = dtColor_Output_Menu_Button
        Friend_Color_Menu_Image_Button.ForeColor = dtColor_Output_Menu_Button_Font
        Friend_Color_Shcat_Image_Button.BackColor = dtColor_Output_Shcat_Button
        Friend_Color_Shcat_Image_Button.ForeColor = dtColor_Output_Shcat_Button_Font
        Friend_Color_Index_Folder_Image_Button.BackColor = dtColor_Output_Index_Folder_Back
        Friend_Color_Index_Folder_Image_Button.ForeColor = dtColor_Output_Index_Folder_Font
        Friend_Color_Index_File_Image_Button.BackColor = dtColor_Output_Index_File_Back
        Friend_Color_Index_File_Image_Button.ForeColor = dtColor_Output_Index_File_Font
        Friend_Color_Index_Select_Image_Button.BackColor = dtColor_Output_Index_Select_Back
        Friend_Color_Index_Select_Image_Button.ForeColor = dtColor_Output_Index_Select_Font
        Friend_Color_Index_Delete_Image_Button.BackColor = dtColor_Output_Index_Delete_Back
        Friend_Color_Index_Delete_Image_Button.ForeColor = dtColor_Output_Index_Delete_Font
        Friend_Color_Index_Hold_Image_Button.BackColor = dtColor_Output_Index_Hold_Back
        Friend_Color_Index_Hold_Image_Button.ForeColor = dtColor_Output_Index_Hold_Font

        'タブオーダー設定
        Friend_Menu_Title_Label.TabIndex = 0
        ' TabIndex orders focus only among controls that share the same parent, so these numbers
        ' compete only with siblings in the same container. A Label cannot take focus, so tabbing
        ' passes over the title label to the next index.
        Friend_Menu_反映_Button.TabIndex = 1
        Friend_Menu_閉じる_Button.TabIndex = 2
        Friend_Menu_初期設定_Button.TabIndex = 3
        ' The five radio buttons get consecutive indices. Within one container, Tab enters the
        ' group at the checked button and the arrow keys move among the others.
        Friend_Back_RadioButton_Dimgray.TabIndex = 4
        Friend_Back_RadioButton_Indigo.TabIndex = 5
        Friend_Back_RadioButton_Purple.TabIndex = 6
        Friend_Back_RadioButton_Navy.TabIndex = 7
        Friend_Back_RadioButton_その他.TabIndex = 8

        Friend_Color_Form_Update_Button.TabIndex = 9
        Friend_Color_Menu_Update_Button.TabIndex = 10
        ' The form preview button is taken out of the tab sequence so that focus skips it. The
        ' other seven preview buttons are not touched here and keep their designer TabStop
        ' setting.
        Friend_Color_Form_Image_Button.TabStop = False
        Friend_Color_Menu_Reset_Button.TabIndex = 11
        Friend_Color_Shcat_Update_Button.TabIndex = 12
        Friend_Color_Shcat_Reset_Button.TabIndex = 13
        ' The indices jump from 13 to 16 here, and 14 and 15 keep whatever the designer assigned.
        ' Gaps are allowed because only the relative order among siblings counts.
        Friend_Color_Index_Folder_Update_Button.TabIndex = 16
        Friend_Color_Index_Folder_Reset_Button.TabIndex = 17
        Friend_Color_Index_File_Update_Button.TabIndex = 18
        Friend_Color_Index_File_Reset_Button.TabIndex = 19
        Friend_Color_Index_Select_Update_Button.TabIndex = 20
        Friend_Color_Index_Select_Reset_Button.TabIndex = 21
        Friend_Color_Index_Delete_Update_Button.TabIndex = 22
        Friend_Color_Index_Delete_Reset_Button.TabIndex = 23
        Friend_Color_Index_Hold_Update_Button.TabIndex = 24
        Friend_Color_Index_Hold_Reset_Button.TabIndex = 25

        'フォームロード
        Me.Top = dtColor_Form_Top
        ' Both coordinates come from values fixed earlier in this handler: Top is always 0 and
        ' Left is dtColor_Form_Call_Left.
        Me.Left = dtColor_Form_Left
        ' ptPonit_Start records the window's outer top-left corner after placement. For a
        ' top-level form these are screen coordinates.
        ptPonit_Start = New Point(Me.Left, Me.Top)
        ' ptPonit_Mouse adds the color group box's Left and Top plus a fixed 100 by 55 to that
        ' corner. For example, with the form at Left 300, Top 0 and the group box at (12, 40), the
        ' point becomes (412, 95).
        ptPonit_Mouse = New Point(ptPonit_Start.X + Friend_Color_GroupBox_Color_Form.Left + 100, ptPonit_Start.Y + Friend_Color_GroupBox_Color_Form.Top + 55)
        ' Setting "OPEN" last marks that every value above is in place. The window is still not
        ' visible at this point, because Load runs before the first show.
        dtColor_Form_Status = "OPEN"

    End Sub

#End Region

End Class
