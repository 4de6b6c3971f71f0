' Lets the user choose the background and text colors shown on preview buttons, and keeps each
' choice in shared dtColor_Output_* variables as a group of seven values: a number, a display
' name, a Color, and its R, G, B and A bytes. The reset routine copies every dtColor_Init_* group
' into its output group and repaints all eight preview buttons. Each preset radio button
' overwrites only the form background and text group, and records its position in
' dtOption_Select_01 (0 to 4). The update button passes the form group to a modal sub-form through
' dtColor_Form_Input_* variables, and takes the dtColor_Form_Output_* values back only when
' dtColor_Form_Return is 0.
Partial Public Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores every color group to its initial value. It checks the DimGray radio button first,
    ''' and the copies from the dtColor_Init_* variables follow. If checking the button changes its
    ''' state, the DimGray handler runs at once and writes its preset into the form group. The init
    ''' copy just below then overwrites that preset, so the initial values win while
    ''' dtOption_Select_01 stays 0. Reversing these two steps would leave the DimGray preset in
    ''' place of the initial form colors.
    ''' </summary>
    Private Sub Friend_Menu_初期設定_ButtonProc()
        '============================================================
        'フォームクラスの設定
        '============================================================
        'コントロールクラスの初期化
        '------------------------------------------------------------
        'ラジオボタンクラス
        Friend_Back_RadioButton_Dimgray.Checked = True
        '------------------------------------------------------------
        '変数クラスの初期化
        '------------------------------------------------------------
        'グローバル変数クラス
        dtColor_Output_Form_Color_No = dtColor_Init_Form_Color_No
        ' Each group copies all seven values together, so the number, name, Color and separate
        ' channel bytes stay in step. If a group copied the Color without its R, G, B and A, code
        ' that reads the bytes would see the previous color.
        dtColor_Output_Form_Color_Name = dtColor_Init_Form_Color_Name
        dtColor_Output_Form_Color = dtColor_Init_Form_Color
        dtColor_Output_Form_Color_R = dtColor_Init_Form_Color_R
        dtColor_Output_Form_Color_G = dtColor_Init_Form_Color_G
        dtColor_Output_Form_Color_B = dtColor_Init_Form_Color_B
        dtColor_Output_Form_Color_A = dtColor_Init_Form_Color_A
        '--------------------
        dtColor_Output_Form_Font_No = dtColor_Init_Form_Font_No
        dtColor_Output_Form_Font_Name = dtColor_Init_Form_Font_Name
        dtColor_Output_Form_Font = dtColor_Init_Form_Font
        dtColor_Output_Form_Font_R = dtColor_Init_Form_Font_R
        dtColor_Output_Form_Font_G = dtColor_Init_Form_Font_G
        dtColor_Output_Form_Font_B = dtColor_Init_Form_Font_B
        dtColor_Output_Form_Font_A = dtColor_Init_Form_Font_A
        '--------------------
        dtColor_Output_Menu_Button_No = dtColor_Init_Menu_Button_No
        ' The menu button and shortcut button groups follow the same seven-value pattern. Only the
        ' Init-to-Output prefix differs between the two sides of each assignment.
        dtColor_Output_Menu_Button_Name = dtColor_Init_Menu_Button_Name
        dtColor_Output_Menu_Button = dtColor_Init_Menu_Button
        dtColor_Output_Menu_Button_R = dtColor_Init_Menu_Button_R
        dtColor_Output_Menu_Button_G = dtColor_Init_Menu_Button_G
        dtColor_Output_Menu_Button_B = dtColor_Init_Menu_Button_B
        dtColor_Output_Menu_Button_A = dtColor_Init_Menu_Button_A
        '--------------------
        dtColor_Output_Menu_Button_Font_No = dtColor_Init_Menu_Button_Font_No
        dtColor_Output_Menu_Button_Font_Name = dtColor_Init_Menu_Button_Font_Name
        dtColor_Output_Menu_Button_Font = dtColor_Init_Menu_Button_Font
        dtColor_Output_Menu_Button_Font_R = dtColor_Init_Menu_Button_Font_R
        dtColor_Output_Menu_Button_Font_G = dtColor_Init_Menu_Button_Font_G
        dtColor_Output_Menu_Button_Font_B = dtColor_Init_Menu_Button_Font_B
        dtColor_Output_Menu_Button_Font_A = dtColor_Init_Menu_Button_Font_A
        '--------------------
        dtColor_Output_Shcat_Button_No = dtColor_Init_Shcat_Button_No
        dtColor_Output_Shcat_Button_Name = dtColor_Init_Shcat_Button_Name
        dtColor_Output_Shcat_Button = dtColor_Init_Shcat_Button
        dtColor_Output_Shcat_Button_R = dtColor_Init_Shcat_Button_R
        dtColor_Output_Shcat_Button_G = dtColor_Init_Shcat_Button_G
        dtColor_Output_Shcat_Button_B = dtColor_Init_Shcat_Button_B
        dtColor_Output_Shcat_Button_A = dtColor_Init_Shcat_Button_A
        '--------------------
        dtColor_Output_Shcat_Button_Font_No = dtColor_Init_Shcat_Button_Font_No
        dtColor_Output_Shcat_Button_Font_Name = dtColor_Init_Shcat_Button_Font_Name
        dtColor_Output_Shcat_Button_Font = dtColor_Init_Shcat_Button_Font
        dtColor_Output_Shcat_Button_Font_R = dtColor_Init_Shcat_Button_Font_R
        dtColor_Output_Shcat_Button_Font_G = dtColor_Init_Shcat_Button_Font_G
        dtColor_Output_Shcat_Button_Font_B = dtColor_Init_Shcat_Button_Font_B
        dtColor_Output_Shcat_Button_Font_A = dtColor_Init_Shcat_Button_Font_A
        '--------------------
        dtColor_Output_Index_Folder_Back_No = dtColor_Init_Index_Folder_Back_No
        ' The Index groups (Folder, File, Delete, Hold and Select) each hold a back and a font
        ' set, which makes ten groups here. Adding a new Index element means adding both an Init
        ' and an Output group, plus a preview button below.
        dtColor_Output_Index_Folder_Back_Name = dtColor_Init_Index_Folder_Back_Name
        dtColor_Output_Index_Folder_Back = dtColor_Init_Index_Folder_Back
        dtColor_Output_Index_Folder_Back_R = dtColor_Init_Index_Folder_Back_R
        dtColor_Output_Index_Folder_Back_G = dtColor_Init_Index_Folder_Back_G
        dtColor_Output_Index_Folder_Back_B = dtColor_Init_Index_Folder_Back_B
        dtColor_Output_Index_Folder_Back_A = dtColor_Init_Index_Folder_Back_A
        '--------------------
        dtColor_Output_Index_Folder_Font_No = dtColor_Init_Index_Folder_Font_No
        dtColor_Output_Index_Folder_Font_Name = dtColor_Init_Index_Folder_Font_Name
        dtColor_Output_Index_Folder_Font = dtColor_Init_Index_Folder_Font
        dtColor_Output_Index_Folder_Font_R = dtColor_Init_Index_Folder_Font_R
        dtColor_Output_Index_Folder_Font_G = dtColor_Init_Index_Folder_Font_G
        dtColor_Output_Index_Folder_Font_B = dtColor_Init_Index_Folder_Font_B
        dtColor_Output_Index_Folder_Font_A = dtColor_Init_Index_Folder_Font_A
        '--------------------
        dtColor_Output_Index_File_Back_No = dtColor_Init_Index_File_Back_No
        dtColor_Output_Index_File_Back_Name = dtColor_Init_Index_File_Back_Name
        dtColor_Output_Index_File_Back = dtColor_Init_Index_File_Back
        dtColor_Output_Index_File_Back_R = dtColor_Init_Index_File_Back_R
        dtColor_Output_Index_File_Back_G = dtColor_Init_Index_File_Back_G
        dtColor_Output_Index_File_Back_B = dtColor_Init_Index_File_Back_B
        dtColor_Output_Index_File_Back_A = dtColor_Init_Index_File_Back_A
        '--------------------
        dtColor_Output_Index_File_Font_No = dtColor_Init_Index_File_Font_No
        dtColor_Output_Index_File_Font_Name = dtColor_Init_Index_File_Font_Name
        dtColor_Output_Index_File_Font = dtColor_Init_Index_File_Font
        dtColor_Output_Index_File_Font_R = dtColor_Init_Index_File_Font_R
        dtColor_Output_Index_File_Font_G = dtColor_Init_Index_File_Font_G
        dtColor_Output_Index_File_Font_B = dtColor_Init_Index_File_Font_B
        dtColor_Output_Index_File_Font_A = dtColor_Init_Index_File_Font_A
        '--------------------
        dtColor_Output_Index_Delete_Back_No = dtColor_Init_Index_Delete_Back_No
        dtColor_Output_Index_Delete_Back_Name = dtColor_Init_Index_Delete_Back_Name
        dtColor_Output_Index_Delete_Back = dtColor_Init_Index_Delete_Back
        dtColor_Output_Index_Delete_Back_R = dtColor_Init_Index_Delete_Back_R
        dtColor_Output_Index_Delete_Back_G = dtColor_Init_Index_Delete_Back_G
        dtColor_Output_Index_Delete_Back_B = dtColor_Init_Index_Delete_Back_B
        dtColor_Output_Index_Delete_Back_A = dtColor_Init_Index_Delete_Back_A
        '--------------------
        dtColor_Output_Index_Delete_Font_No = dtColor_Init_Index_Delete_Font_No
        dtColor_Output_Index_Delete_Font_Name = dtColor_Init_Index_Delete_Font_Name
        dtColor_Output_Index_Delete_Font = dtColor_Init_Index_Delete_Font
        dtColor_Output_Index_Delete_Font_R = dtColor_Init_Index_Delete_Font_R
        dtColor_Output_Index_Delete_Font_G = dtColor_Init_Index_Delete_Font_G
        dtColor_Output_Index_Delete_Font_B = dtColor_Init_Index_Delete_Font_B
        dtColor_Output_Index_Delete_Font_A = dtColor_Init_Index_Delete_Font_A
        '--------------------
        dtColor_Output_Index_Hold_Back_No = dtColor_Init_Index_Hold_Back_No
        dtColor_Output_Index_Hold_Back_Name = dtColor_Init_Index_Hold_Back_Name
        dtColor_Output_Index_Hold_Back = dtColor_Init_Index_Hold_Back
        dtColor_Output_Index_Hold_Back_R = dtColor_Init_Index_Hold_Back_R
        dtColor_Output_Index_Hold_Back_G = dtColor_Init_Index_Hold_Back_G
        dtColor_Output_Index_Hold_Back_B = dtColor_Init_Index_Hold_Back_B
        dtColor_Output_Index_Hold_Back_A = dtColor_Init_Index_Hold_Back_A
        '--------------------
        dtColor_Output_Index_Hold_Font_No = dtColor_Init_Index_Hold_Font_No
        dtColor_Output_Index_Hold_Font_Name = dtColor_Init_Index_Hold_Font_Name
        dtColor_Output_Index_Hold_Font = dtColor_Init_Index_Hold_Font
        dtColor_Output_Index_Hold_Font_R = dtColor_Init_Index_Hold_Font_R
        dtColor_Output_Index_Hold_Font_G = dtColor_Init_Index_Hold_Font_G
        dtColor_Output_Index_Hold_Font_B = dtColor_Init_Index_Hold_Font_B
        dtColor_Output_Index_Hold_Font_A = dtColor_Init_Index_Hold_Font_A
        '--------------------
        dtColor_Output_Index_Select_Back_No = dtColor_Init_Index_Select_Back_No
        dtColor_Output_Index_Select_Back_Name = dtColor_Init_Index_Select_Back_Name
        dtColor_Output_Index_Select_Back = dtColor_Init_Index_Select_Back
        dtColor_Output_Index_Select_Back_R = dtColor_Init_Index_Select_Back_R
        dtColor_Output_Index_Select_Back_G = dtColor_Init_Index_Select_Back_G
        dtColor_Output_Index_Select_Back_B = dtColor_Init_Index_Select_Back_B
        dtColor_Output_Index_Select_Back_A = dtColor_Init_Index_Select_Back_A
        '--------------------
        dtColor_Output_Index_Select_Font_No = dtColor_Init_Index_Select_Font_No
        dtColor_Output_Index_Select_Font_Name = dtColor_Init_Index_Select_Font_Name
        dtColor_Output_Index_Select_Font = dtColor_Init_Index_Select_Font
        dtColor_Output_Index_Select_Font_R = dtColor_Init_Index_Select_Font_R
        dtColor_Output_Index_Select_Font_G = dtColor_Init_Index_Select_Font_G
        dtColor_Output_Index_Select_Font_B = dtColor_Init_Index_Select_Font_B
        dtColor_Output_Index_Select_Font_A = dtColor_Init_Index_Select_Font_A
        '------------------------------------------------------------
        'コントロールクラスのプロパティ設定
        '------------------------------------------------------------
        'イメージボタンクラス
        Friend_Color_Form_Image_Button.BackColor = dtColor_Output_Form_Color
        Friend_Color_Form_Image_Button.ForeColor = dtColor_Output_Form_Font
        '--------------------
        Friend_Color_Menu_Image_Button.BackColor = dtColor_Output_Menu_Button
        Friend_Color_Menu_Image_Button.ForeColor = dtColor_Output_Menu_Button_Font
        '--------------------
        Friend_Color_Shcat_Image_Button.BackColor = dtColor_Output_Shcat_Button
        Friend_Color_Shcat_Image_Button.ForeColor = dtColor_Output_Shcat_Button_Font
        '--------------------
        Friend_Color_Index_Folder_Image_Button.BackColor = dtColor_Output_Index_Folder_Back
        Friend_Color_Index_Folder_Image_Button.ForeColor = dtColor_Output_Index_Folder_Font
        '--------------------
        Friend_Color_Index_File_Image_Button.BackColor = dtColor_Output_Index_File_Back
        Friend_Color_Index_File_Image_Button.ForeColor = dtColor_Output_Index_File_Font
        '--------------------
        Friend_Color_Index_Select_Image_Button.BackColor = dtColor_Output_Index_Select_Back
        Friend_Color_Index_Select_Image_Button.ForeColor = dtColor_Output_Index_Select_Font
        '--------------------
        Friend_Color_Index_Delete_Image_Button.BackColor = dtColor_Output_Index_Delete_Back
        Friend_Color_Index_Delete_Image_Button.ForeColor = dtColor_Output_Index_Delete_Font
        '--------------------
        Friend_Color_Index_Hold_Image_Button.BackColor = dtColor_Output_Index_Hold_Back
        Friend_Color_Index_Hold_Image_Button.ForeColor = dtColor_Output_Index_Hold_Font
    End Sub
    ''' <summary>
    ''' Each preset handler acts only when its button becomes checked. The event also fires for the
    ''' button being unchecked, and that case falls through without touching any variable. Only the
    ''' newly selected preset therefore writes colors.
    ''' </summary>
    Private Sub Friend_Back_RadioButton_Dimgray_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Back_RadioButton_Dimgray.CheckedChanged
        If Friend_Back_RadioButton_Dimgray.Checked = True Then
            dtOption_Select_01 = 0
            ' The number is repeated at the start of the name string, so both must change together
            ' when a preset is edited. Here that is 40 and "40 DimGray".
            dtColor_Output_Form_Color_No = 40
            dtColor_Output_Form_Color_Name = "40 DimGray"
            dtColor_Output_Form_Color = Color.DimGray
            ' The channel bytes are read back from the Color just assigned rather than typed in,
            ' so they cannot disagree with it. For DimGray this gives R=105, G=105, B=105 and
            ' A=255.
            dtColor_Output_Form_Color_R = dtColor_Output_Form_Color.R
            dtColor_Output_Form_Color_G = dtColor_Output_Form_Color.G
            dtColor_Output_Form_Color_B = dtColor_Output_Form_Color.B
            dtColor_Output_Form_Color_A = dtColor_Output_Form_Color.A
            Friend_Color_Form_Image_Button.BackColor = dtColor_Output_Form_Color
            ' Every preset pairs its background with the same text color, number 85, MistyRose
            ' (R=255, G=228, B=225, A=255). Only the background part differs from one preset
            ' handler to the next.
            dtColor_Output_Form_Font_No = 85
            dtColor_Output_Form_Font_Name = "85 MistyRose"
            dtColor_Output_Form_Font = Color.MistyRose
            dtColor_Output_Form_Font_R = dtColor_Output_Form_Font.R
            dtColor_Output_Form_Font_G = dtColor_Output_Form_Font.G
            dtColor_Output_Form_Font_B = dtColor_Output_Form_Font.B
            dtColor_Output_Form_Font_A = dtColor_Output_Form_Font.A
            Friend_Color_Form_Image_Button.ForeColor = dtColor_Output_Form_Font
        End If
    End Sub
    ''' <summary>
    ''' Indigo is stored as number 49, with bytes R=75, G=0, B=130 and A=255, and it sets
    ''' dtOption_Select_01 to 1.
    ''' </summary>
    Private Sub Friend_Back_RadioButton_Indigo_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Back_RadioButton_Indigo.CheckedChanged
        If Friend_Back_RadioButton_Indigo.Checked = True Then
            dtOption_Select_01 = 1
            dtColor_Output_Form_Color_No = 49
            dtColor_Output_Form_Color_Name = "49 Indigo"
            dtColor_Output_Form_Color = Color.Indigo
            dtColor_Output_Form_Color_R = dtColor_Output_Form_Color.R
            dtColor_Output_Form_Color_G = dtColor_Output_Form_Color.G
            dtColor_Output_Form_Color_B = dtColor_Output_Form_Color.B
            dtColor_Output_Form_Color_A = dtColor_Output_Form_Color.A
            Friend_Color_Form_Image_Button.BackColor = dtColor_Output_Form_Color
            dtColor_Output_Form_Font_No = 85
            dtColor_Output_Form_Font_Name = "85 MistyRose"
            dtColor_Output_Form_Font = Color.MistyRose
            dtColor_Output_Form_Font_R = dtColor_Output_Form_Font.R
            dtColor_Output_Form_Font_G = dtColor_Output_Form_Font.G
            dtColor_Output_Form_Font_B = dtColor_Output_Form_Font.B
            dtColor_Output_Form_Font_A = dtColor_Output_Form_Font.A
            Friend_Color_Form_Image_Button.ForeColor = dtColor_Output_Form_Font
        End If
    End Sub
    ''' <summary>
    ''' This handler sets dtOption_Select_01 to 2 and applies Color.Black, number 7, with bytes R=0,
    ''' G=0, B=0 and A=255. The black and MistyRose pair is then written into both preview colors.
    ''' </summary>
    Private Sub Friend_Back_RadioButton_Purple_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Back_RadioButton_Purple.CheckedChanged
        If Friend_Back_RadioButton_Purple.Checked = True Then
            dtOption_Select_01 = 2
            dtColor_Output_Form_Color_No = 7
            dtColor_Output_Form_Color_Name = "7 Black"
            dtColor_Output_Form_Color = Color.Black
            dtColor_Output_Form_Color_R = dtColor_Output_Form_Color.R
            dtColor_Output_Form_Color_G = dtColor_Output_Form_Color.G
            dtColor_Output_Form_Color_B = dtColor_Output_Form_Color.B
            dtColor_Output_Form_Color_A = dtColor_Output_Form_Color.A
            Friend_Color_Form_Image_Button.BackColor = dtColor_Output_Form_Color
            dtColor_Output_Form_Font_No = 85
            dtColor_Output_Form_Font_Name = "85 MistyRose"
            dtColor_Output_Form_Font = Color.MistyRose
            dtColor_Output_Form_Font_R = dtColor_Output_Form_Font.R
            dtColor_Output_Form_Font_G = dtColor_Output_Form_Font.G
            dtColor_Output_Form_Font_B = dtColor_Output_Form_Font.B
            dtColor_Output_Form_Font_A = dtColor_Output_Form_Font.A
            Friend_Color_Form_Image_Button.ForeColor = dtColor_Output_Form_Font
        End If
    End Sub
    ''' <summary>
    ''' Navy is number 68, with bytes R=0, G=0, B=128 and A=255, and it sets dtOption_Select_01 to
    ''' 3.
    ''' </summary>
    Private Sub Friend_Back_RadioButton_Navy_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Back_RadioButton_Navy.CheckedChanged
        If Friend_Back_RadioButton_Navy.Checked = True Then
            dtOption_Select_01 = 3
            dtColor_Output_Form_Color_No = 68
            dtColor_Output_Form_Color_Name = "68 Navy"
            dtColor_Output_Form_Color = Color.Navy
            dtColor_Output_Form_Color_R = dtColor_Output_Form_Color.R
            dtColor_Output_Form_Color_G = dtColor_Output_Form_Color.G
            dtColor_Output_Form_Color_B = dtColor_Output_Form_Color.B
            dtColor_Output_Form_Color_A = dtColor_Output_Form_Color.A
            Friend_Color_Form_Image_Button.BackColor = dtColor_Output_Form_Color
            dtColor_Output_Form_Font_No = 85
            dtColor_Output_Form_Font_Name = "85 MistyRose"
            dtColor_Output_Form_Font = Color.MistyRose
            dtColor_Output_Form_Font_R = dtColor_Output_Form_Font.R
            dtColor_Output_Form_Font_G = dtColor_Output_Form_Font.G
            dtColor_Output_Form_Font_B = dtColor_Output_Form_Font.B
            dtColor_Output_Form_Font_A = dtColor_Output_Form_Font.A
            Friend_Color_Form_Image_Button.ForeColor = dtColor_Output_Form_Font
        End If
    End Sub
    ''' <summary>
    ''' This option sets no color of its own. It records position 4 and repaints the preview from
    ''' the current output values, which hold whatever was last set by a preset, the reset or the
    ''' sub-form.
    ''' </summary>
    Private Sub Friend_Back_RadioButton_その他_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Back_RadioButton_その他.CheckedChanged
        If Friend_Back_RadioButton_その他.Checked = True Then
            dtOption_Select_01 = 4
            ' Picking this option straight after a preset shows that preset's colors unchanged.
            ' The custom colors only change through the update button.
            Friend_Color_Form_Image_Button.BackColor = dtColor_Output_Form_Color
            Friend_Color_Form_Image_Button.ForeColor = dtColor_Output_Form_Font
        End If
    End Sub
    ''' <summary>
    ''' Opens the color sub-form for the form background and text colors. The sub-form is fed by
    ''' shared variables rather than parameters, and its result is read back from shared variables
    ''' once the dialog closes.
    ''' </summary>
    Private Sub Friend_Color_Form_Update_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Form_Update_Button.Click
        ' The sub-form's top position is fixed at 55.
        dtColor_Form_Top = 55
        ' The left position is this form's right edge, so the dialog opens beside this form. For
        ' example, Left 300 and Width 420 give 720. CShort raises an OverflowException if the sum
        ' exceeds 32767.
        dtColor_Form_Left = CShort(Left + Width)
        dtColor_Form_Color_Title = "フォーム"

        ' The current background group is copied into the sub-form's input group, so the dialog
        ' starts from the colors in use.
        dtColor_Form_Input_Back_Color_No = dtColor_Output_Form_Color_No
        dtColor_Form_Input_Back_Color_Name = dtColor_Output_Form_Color_Name
        dtColor_Form_Input_Back_Color = dtColor_Output_Form_Color
        dtColor_Form_Input_Back_Color_R = dtColor_Output_Form_Color_R
        dtColor_Form_Input_Back_Color_G = dtColor_Output_Form_Color_G
        dtColor_Form_Input_Back_Color_B = dtColor_Output_Form_Color_B
        dtColor_Form_Input_Back_Color_A = dtColor_Output_Form_Color_A

        ' The text color group is copied the same way. The sub-form therefore receives both colors
        ' of the pair at once.
        dtColor_Form_Input_Font_Color_No = dtColor_Output_Form_Font_No
        dtColor_Form_Input_Font_Color_Name = dtColor_Output_Form_Font_Name
        dtColor_Form_Input_Font_Color = dtColor_Output_Form_Font
        dtColor_Form_Input_Font_Color_R = dtColor_Output_Form_Font_R
        dtColor_Form_Input_Font_Color_G = dtColor_Output_Form_Font_G
        dtColor_Form_Input_Font_Color_B = dtColor_Output_Form_Font_B
        dtColor_Form_Input_Font_Color_A = dtColor_Output_Form_Font_A

        ' ShowDialog blocks until the sub-form closes, so every line after it sees the values the
        ' dialog left behind.
        My.Forms.Friend_Option_Color_Sub_Form.ShowDialog()
        ' Disposing the My.Forms default instance makes the next access create a new sub-form.
        ' Each click therefore starts from a freshly built dialog that reads the input variables
        ' again.
        My.Forms.Friend_Option_Color_Sub_Form.Dispose()

        ' Only a return value of 0 takes the dialog's colors. Any other value leaves the output
        ' variables and the preview button exactly as they were before the click.
        If dtColor_Form_Return = 0 Then
            ' The background group from the sub-form replaces all seven output values together,
            ' which keeps the number, name, Color and bytes consistent.
            dtColor_Output_Form_Color_No = dtColor_Form_Output_Back_Color_No
            dtColor_Output_Form_Color_Name = dtColor_Form_Output_Back_Color_Name
            dtColor_Output_Form_Color = dtColor_Form_Output_Back_Color
            dtColor_Output_Form_Color_R = dtColor_Form_Output_Back_Color_R
            dtColor_Output_Form_Color_G = dtColor_Form_Output_Back_Color_G
            dtColor_Output_Form_Color_B = dtColor_Form_Output_Back_Color_B
            dtColor_Output_Form_Color_A = dtColor_Form_Output_Back_Color_A

            ' The text group is taken in the same way. Both colors are always accepted together,
            ' never one without the other.
            dtColor_Output_Form_Font_No = dtColor_Form_Output_Font_Color_No
            dtColor_Output_Form_Font_Name = dtColor_Form_Output_Font_Color_Name
            dtColor_Output_Form_Font = dtColor_Form_Output_Font_Color
            dtColor_Output_Form_Font_R = dtColor_Form_Output_Font_Color_R
            dtColor_Output_Form_Font_G = dtColor_Form_Output_Font_Color_G
            dtColor_Output_Form_Font_B = dtColor_Form_Output_Font_Color_B
            dtColor_Output_Form_Font_A = dtColor_Form_Output_Font_Color_A

            ' The preview button is repainted from the output values just written, so it shows the
            ' accepted colors.
            Friend_Color_Form_Image_Button.BackColor = dtColor_Output_Form_Color
            Friend_Color_Form_Image_Button.ForeColor = dtColor_Output_Form_Font

            ' Checking the custom option marks these colors as not being a preset. If it was not
            ' already checked, its handler runs, sets dtOption_Select_01 to 4 and repaints with
            ' the same values. If it was already checked, no event fires and the repaint above is
            ' enough.
            Friend_Back_RadioButton_その他.Checked = True
        End If
    End Sub
End Class
