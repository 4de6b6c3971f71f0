' Sets up the option form when it loads: it places, sizes and colours the form and its menu panels
' from shared settings, then copies each stored option value onto its control (radio buttons,
' check boxes and numeric up-downs). Numeric options outside their accepted range are replaced by
' a default, and that default is written back into the shared variable so later code sees the
' corrected value. A shared status string is "INIT" while the controls are filled and "OPEN" once
' they all hold their loaded values. The "unused index" preview is built from the dtIndex_Not_Use
' structure and the per-font height options. Friend_Option_Select_Proc is called last, after the
' status and panel mode are set.
Option Explicit On

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports System.Security.Permissions

Partial Public Class Friend_Option_Form
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------
    '   OPTION項目の選択時処理
    '------------------------------------------------------------------
    Private Sub Friend_Option_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Position, colours and size are applied before the registry call below, so they use
        ' whatever shared values were present before that call.
        Me.Top = dtOption_Form_Top
        Me.Left = dtOption_Form_Left

        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        Me.Height = Friend_Option_Form_Height
        Me.Width = Friend_Option_Form_Width

        ' Setting Checked or Value below raises the controls' change events, and this shared flag
        ' stays "INIT" until the end of the load, so any handler of those events can tell this
        ' loading pass apart from edits by the user.
        dtOption_Form_Status = "INIT"

        ' Everything from here down reads the shared option values as they are after
        ' Friend_Module_Registry_Sub_Registry_Input returns.
        Call Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Input()


        'メニュー部の色設定表示

        Friend_Option_HDR_Panel.BackColor = dtOption_Color_Form_Color

        ' All four menu buttons share one back colour and one font colour pair, while the panels
        ' and group box below use the form's own background colour.
        Friend_Option_Menu_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Option_Menu_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Option_Index_1_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Option_Index_1_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Option_Index_2_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Option_Index_2_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Option_Unused_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Option_Unused_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Fruend_Option_Form_Menu_Panel.BackColor = dtOption_Color_Form_Color
        Fruend_Option_Form_Menu_01_Panel.BackColor = dtOption_Color_Form_Color
        Fruend_Option_Form_Menu_02_Panel.BackColor = dtOption_Color_Form_Color
        Fruend_Option_Form_Menu_03_Panel.BackColor = dtOption_Color_Form_Color

        Friend_Option_Menu_Panel.BackColor = dtOption_Color_Form_Color
        Friend_Option_Menu_GroupBox.BackColor = dtOption_Color_Form_Color

        Friend_Option_Index_1_Panel.BackColor = dtOption_Color_Form_Color
        Friend_Option_Index_2_Panel.BackColor = dtOption_Color_Form_Color
        Friend_Option_Unused_Panel.BackColor = dtOption_Color_Form_Color

        'CheckBox 初期化

        dtMode_Option_Select_10 = 0
        ' These mode flags, along with dtMode_Option_Select_10 just above, are reset to 0 on every
        ' load, so they never carry a value over from an earlier opening of the form.
        dtMode_Option_Select_11 = 0
        dtMode_Option_Select_17_Check = 0
        dtMode_Option_Select_24_Check = 0
        dtMode_Option_Select_25_Check = 0
        dtMode_Option_Select_34_Check = 0
        dtMode_Option_Windows_CheckBox = 0

        '初期設定値、設定
        ' OPTION項目選択メニュー 第6項目
        Select Case dtOption_Select_22
            ' Only 0 and 1 are mapped; any other stored value matches no case, so neither radio
            ' button is set here and both keep their designer state.
            Case 0
                Friend_Menu_Knock_1_RadioButton.Checked = True
            Case 1
                Friend_Menu_Knock_2_RadioButton.Checked = True
        End Select
        ' OPTION項目選択メニュー 第4項目
        Select Case dtOption_Select_03
            ' Only values 0 and 2 are mapped, so a stored 1 (or anything else) leaves both radio
            ' buttons as the designer set them.
            Case 0
                Friend_Menu_Index_Button_Clck_RadioButton.Checked = True
            Case 2
                Friend_Menu_Index_Menu_Open_RadioButton.Checked = True
        End Select
        ' OPTION項目選択メニュー 第25項目
        If dtOption_Select_42 >= 3 And dtOption_Select_42 <= 30 Then
        Else
            ' The range is checked before the value reaches the control, because assigning a
            ' NumericUpDown Value outside its Minimum..Maximum raises an exception; e.g. a stored
            ' 2 or 31 becomes 5, not the nearest bound.
            dtOption_Select_42 = 5
        End If
        ' The control shows the possibly corrected value, and the same value now sits in
        ' dtOption_Select_42, so the two agree from here on.
        Friend_Menu_Open_NumericUpDown.Value = dtOption_Select_42
        ' OPTION項目選択メニュー 第22項目
        If dtOption_Select_39 >= 10 And dtOption_Select_39 <= 60 Then
        Else
            ' Accepted range 10 to 60; anything outside falls back to the lower bound, e.g. 75
            ' becomes 10.
            dtOption_Select_39 = 10
        End If
        Friend_Menu_Sub_Open_NumericUpDown.Value = dtOption_Select_39
        ' OPTION項目選択メニュー 第2項目
        If dtOption_Select_20 >= 2 And dtOption_Select_20 <= 30 Then
        Else
            ' Accepted range 2 to 30 with a default of 5, so e.g. a stored 0 or 1 is shown and
            ' kept as 5.
            dtOption_Select_20 = 5
        End If
        Friend_Menu_Short_Msg_OpenNumericUpDown.Value = dtOption_Select_20
        ' OPTION項目選択メニュー 第3項目
        Select Case dtOption_Select_23
            ' Values other than 0 or 1 leave both radio buttons untouched.
            Case 0
                Friend_Menu_Start_Ended_Form_RadioButton.Checked = True
            Case 1
                Friend_Menu_Start_Ended_Msg_RadioButton.Checked = True
        End Select
        ' OPTION項目選択メニュー 第51項目
        Select Case dtOption_Select_51
            Case 0
                ' One of four radio buttons is checked for the values 0 to 3; any other value
                ' checks none of them.
                Friend_Menu_Quite_左上_RadioButton.Checked = True
            Case 1
                Friend_Menu_Quite_左下_RadioButton.Checked = True
            Case 2
                Friend_Menu_Quite_右上_RadioButton.Checked = True
            Case 3
                Friend_Menu_Quite_右下_RadioButton.Checked = True
        End Select
        ' OPTION INDEX項目選択メニュー 第7項目
        Select Case dtOption_Select_10
            ' dtOption_Select_10 is a different variable from the dtMode_Option_Select_10 flag
            ' reset above; only this one drives the radio buttons.
            Case 0
                Friend_Index_Page_RadioButton.Checked = True
            Case 1
                Friend_Index_Group_RadioButton.Checked = True
        End Select
        ' OPTION INDEX項目選択メニュー 第8項目
        Select Case dtOption_Select_11
            Case 0
                ' 0 clears and 1 sets the check box; any other value leaves it as the designer set
                ' it.
                Friend_Index_Auto_Mode_CheckBox.Checked = False
            Case 1
                Friend_Index_Auto_Mode_CheckBox.Checked = True
        End Select
        ' OPTION INDEX項目選択メニュー 第26項目
        If dtOption_Select_40 >= 10 And dtOption_Select_40 <= 60 Then
        Else
            ' Accepted range 10 to 60, default 10, so e.g. 5 becomes 10.
            dtOption_Select_40 = 10
        End If
        Friend_Index_Open_Use_NumericUpDown.Value = dtOption_Select_40
        ' OPTION INDEX項目選択メニュー 第27項目
        If dtOption_Select_43 >= 5 And dtOption_Select_43 <= 30 Then
        Else
            ' Accepted range 5 to 30 but the default is 10, so e.g. 4 becomes 10 rather than 5.
            dtOption_Select_43 = 10
        End If
        Friend_Index_Close_Check_NumericUpDown.Value = dtOption_Select_43
        ' OPTION INDEX項目選択メニュー 第9項目
        Select Case dtOption_Select_12
            Case 0
                ' Three layouts are mapped to the values 0, 1 and 2; other values leave all three
                ' radio buttons unchanged.
                Friend_Index_Lin_File_Dir_RadioButton.Checked = True
            Case 1
                Friend_Index_Lin_Dir_File_RadioButton.Checked = True
            Case 2
                Friend_Index_Lin_Path_RadioButton.Checked = True
        End Select
        ' OPTION INDEX項目選択メニュー 第3項目
        Select Case dtOption_Select_04
            Case 0
                ' Unlike most selections here, this one corrects an unknown value: Case Else
                ' stores 0 and checks the S button, e.g. a stored 7 becomes 0.
                Friend_Index_Height_S_RadioButton.Checked = True
            Case 1
                Friend_Index_Height_M_RadioButton.Checked = True
            Case 2
                Friend_Index_Height_L_RadioButton.Checked = True
            Case 3
                Friend_Index_Height_X_RadioButton.Checked = True
            Case Else
                dtOption_Select_04 = 0
                Friend_Index_Height_S_RadioButton.Checked = True
        End Select
        ' OPTION INDEX項目選択メニュー 第2項目
        Select Case dtOption_Select_09
            Case 0
                ' 0 and 1 pick the width mode; other values leave both buttons unchanged.
                Friend_Index_Width_Auto_RadioButton.Checked = True
            Case 1
                Friend_Index_Width_Many_RadioButton.Checked = True
        End Select
        ' OPTION INDEX項目選択メニュー 第1項目
        If dtOption_Select_08 >= 300 And dtOption_Select_08 <= 706 Then
        Else
            ' Accepted range 300 to 706, default 300, so e.g. 250 or 800 becomes 300.
            dtOption_Select_08 = 300
        End If
        Friend_Index_Width_NumericUpDown.Value = dtOption_Select_08
        ' OPTION INDEX項目選択メニュー 第18項目
        dtOption_Select_17 = 0
        ' dtOption_Select_17 is forced to 0 and the box is cleared on every load, so this choice
        ' never carries over from an earlier session.
        Friend_Index_ALL_Update_CheckBox.Checked = False
        ' OPTION INDEX項目選択メニュー 第22項目
        Select Case dtOption_Select_27
            Case 0
                ' 0 clears and 1 checks the comment box.
                Friend_Index_Comment_CheckBox.Checked = False
            Case 1
                Friend_Index_Comment_CheckBox.Checked = True
        End Select
        ' OPTION INDEX項目選択メニュー 第23項目
        Select Case dtOption_Select_28
            Case 0
                ' The mapping is inverted here: 0 checks the box and 1 clears it.
                Friend_Mente_Fuka_CheckBox.Checked = True
            Case 1
                Friend_Mente_Fuka_CheckBox.Checked = False
        End Select
        ' OPTION INDEX項目選択メニュー 第19項目
        Select Case dtOption_Select_25
            Case 0
                ' Only 0, 1 and 2 check a font button; Case Else resets the value to 0 but checks
                ' no button, and the height lookups further down then use the 090 column.
                Friend_Index_Font_090_RadioButton.Checked = True
            Case 1
                Friend_Index_Font_095_RadioButton.Checked = True
            Case 2
                Friend_Index_Font_100_RadioButton.Checked = True
            Case Else
                dtOption_Select_25 = 0
        End Select
        '   ＳＭＬ値設定
        Call Friend_Module_Master_Index_Height_Size_Make()

        ' Friend_Module_Master_Index_Height_Size_Make runs first so these base heights exist; each
        ' box then allows its base height plus or minus 5, e.g. a base of 24 gives 19 to 29.
        ' Minimum is set before Value and Maximum after it, so a stored value above the new
        ' Maximum is lowered on the control only, while dtOption_Select_81..92 keep the stored
        ' number.
        Friend_Index_Font_090_S_NumericUpDown.Minimum = dtIndex_Form_S_090_Height - 5
        Friend_Index_Font_090_S_NumericUpDown.Value = dtOption_Select_81
        Friend_Index_Font_090_S_NumericUpDown.Maximum = dtIndex_Form_S_090_Height + 5
        Friend_Index_Font_090_M_NumericUpDown.Minimum = dtIndex_Form_M_090_Height - 5
        Friend_Index_Font_090_M_NumericUpDown.Value = dtOption_Select_82
        Friend_Index_Font_090_M_NumericUpDown.Maximum = dtIndex_Form_M_090_Height + 5
        Friend_Index_Font_090_L_NumericUpDown.Minimum = dtIndex_Form_L_090_Height - 5
        Friend_Index_Font_090_L_NumericUpDown.Value = dtOption_Select_83
        Friend_Index_Font_090_L_NumericUpDown.Maximum = dtIndex_Form_L_090_Height + 5
        Friend_Index_Font_090_X_NumericUpDown.Minimum = dtIndex_Form_X_090_Height - 5
        Friend_Index_Font_090_X_NumericUpDown.Value = dtOption_Select_84
        Friend_Index_Font_090_X_NumericUpDown.Maximum = dtIndex_Form_X_090_Height + 5

        ' Same scheme for the 095 font column, using options 85 to 88.
        Friend_Index_Font_095_S_NumericUpDown.Minimum = dtIndex_Form_S_095_Height - 5
        Friend_Index_Font_095_S_NumericUpDown.Value = dtOption_Select_85
        Friend_Index_Font_095_S_NumericUpDown.Maximum = dtIndex_Form_S_095_Height + 5
        Friend_Index_Font_095_M_NumericUpDown.Minimum = dtIndex_Form_M_095_Height - 5
        Friend_Index_Font_095_M_NumericUpDown.Value = dtOption_Select_86
        Friend_Index_Font_095_M_NumericUpDown.Maximum = dtIndex_Form_M_095_Height + 5
        Friend_Index_Font_095_L_NumericUpDown.Minimum = dtIndex_Form_L_095_Height - 5
        Friend_Index_Font_095_L_NumericUpDown.Value = dtOption_Select_87
        Friend_Index_Font_095_L_NumericUpDown.Maximum = dtIndex_Form_L_095_Height + 5
        Friend_Index_Font_095_X_NumericUpDown.Minimum = dtIndex_Form_X_095_Height - 5
        Friend_Index_Font_095_X_NumericUpDown.Value = dtOption_Select_88
        Friend_Index_Font_095_X_NumericUpDown.Maximum = dtIndex_Form_X_095_Height + 5

        ' Same scheme for the 100 font column, using options 89 to 92.
        Friend_Index_Font_100_S_NumericUpDown.Minimum = dtIndex_Form_S_100_Height - 5
        Friend_Index_Font_100_S_NumericUpDown.Value = dtOption_Select_89
        Friend_Index_Font_100_S_NumericUpDown.Maximum = dtIndex_Form_S_100_Height + 5
        Friend_Index_Font_100_M_NumericUpDown.Minimum = dtIndex_Form_M_100_Height - 5
        Friend_Index_Font_100_M_NumericUpDown.Value = dtOption_Select_90
        Friend_Index_Font_100_M_NumericUpDown.Maximum = dtIndex_Form_M_100_Height + 5
        Friend_Index_Font_100_L_NumericUpDown.Minimum = dtIndex_Form_L_100_Height - 5
        Friend_Index_Font_100_L_NumericUpDown.Value = dtOption_Select_91
        Friend_Index_Font_100_L_NumericUpDown.Maximum = dtIndex_Form_L_100_Height + 5
        Friend_Index_Font_100_X_NumericUpDown.Minimum = dtIndex_Form_X_100_Height - 5
        Friend_Index_Font_100_X_NumericUpDown.Value = dtOption_Select_92
        Friend_Index_Font_100_X_NumericUpDown.Maximum = dtIndex_Form_X_100_Height + 5

        ' OPTION INDEX項目選択メニュー 第17項目
        Select Case dtOption_Select_24
            ' 0 clears and 1 checks the box; other values leave it unchanged.
            Case 0
                Friend_Index_Windows_File_CheckBox.Checked = False
            Case 1
                Friend_Index_Windows_File_CheckBox.Checked = True
        End Select

        'Windows項目の設定

        Select Case dtOption_Windows_Videos
            ' Each Windows folder setting is a single character: "N" clears and "Y" checks its
            ' box, and any other character leaves the box as the designer set it.
            Case "N"c
                Friend_Windows_CheckBox_Videos.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Videos.Checked = True
        End Select
        Select Case dtOption_Windows_StartUp
            Case "N"c
                Friend_Windows_CheckBox_StartUp.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_StartUp.Checked = True
        End Select
        Select Case dtOption_Windows_Desktop
            Case "N"c
                Friend_Windows_CheckBox_Desktop.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Desktop.Checked = True
        End Select
        Select Case dtOption_Windows_Favorites
            Case "N"c
                Friend_Windows_CheckBox_Favorites.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Favorites.Checked = True
        End Select
        Select Case dtOption_Windows_Documents
            Case "N"c
                Friend_Windows_CheckBox_Documents.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Documents.Checked = True
        End Select
        Select Case dtOption_Windows_Music
            Case "N"c
                Friend_Windows_CheckBox_Music.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Music.Checked = True
        End Select
        Select Case dtOption_Windows_Pictures
            Case "N"c
                Friend_Windows_CheckBox_Pictures.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Pictures.Checked = True
        End Select
        Select Case dtOption_Windows_Application
            Case "N"c
                Friend_Windows_CheckBox_Application.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Application.Checked = True
        End Select
        Select Case dtOption_Windows_Start
            Case "N"c
                Friend_Windows_CheckBox_Start.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Start.Checked = True
        End Select
        Select Case dtOption_Windows_Sendto
            Case "N"c
                Friend_Windows_CheckBox_Sendto.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Sendto.Checked = True
        End Select
        ' Same "N"/"Y" mapping for the remaining folder settings below.
        Select Case dtOption_Windows_Program_Files
            Case "N"c
                Friend_Windows_CheckBox_ProgramFiles.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_ProgramFiles.Checked = True
        End Select
        Select Case dtOption_Windows_File_System
            Case "N"c
                Friend_Windows_CheckBox_File_System.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_File_System.Checked = True
        End Select
        Select Case dtOption_Windows_Tools
            Case "N"c
                Friend_Windows_CheckBox_Tools.Checked = False
            Case "Y"c
                Friend_Windows_CheckBox_Tools.Checked = True
        End Select

        '------------
        ' OPTIONの履歴の表示
        '-------------

        ' OPTION項目選択メニュー 第29項目
        Select Case dtOption_Select_29
            ' Inverted mapping like the one above: 0 checks the box and 1 clears it.
            Case 0
                Friend_Option_Friend_Shortcut_CheckBox.Checked = True
            Case 1
                Friend_Option_Friend_Shortcut_CheckBox.Checked = False
        End Select
        Select Case dtOption_Select_34
            Case 0
                Friend_Option_History_CheckBox.Checked = False
            Case 1
                Friend_Option_History_CheckBox.Checked = True
        End Select
        ' The extended mode picks the history cap: 0 gives 150 and 1 gives 300, with the matching
        ' control Maximum, accepted range and label text. For example, a stored 200 is reset to 30
        ' in mode 0 but kept in mode 1; any other mode value matches no case, so the cap, label
        ' and dtOption_Select_35 are left as they were.
        Select Case stExtended_Mode_History_Entry_300
            Case 0
                dtHistory_Proc_Max_Entry = 150
                ' Maximum is set before the Value assignment at the end of this block, so a value
                ' up to the new cap is accepted by the control.
                Friend_Option_History_Entry_NumericUpDown.Maximum = 150
                If dtOption_Select_35 >= 30 And dtOption_Select_35 <= 150 Then
                Else
                    dtOption_Select_35 = 30
                End If
                Friend_Option_History_Label.Text = "アクセス履歴のエントリー数を設定します。（30 ～ 150）"
            Case 1
                dtHistory_Proc_Max_Entry = 300
                Friend_Option_History_Entry_NumericUpDown.Maximum = 300
                If dtOption_Select_35 >= 30 And dtOption_Select_35 <= 300 Then
                Else
                    dtOption_Select_35 = 30
                End If
                Friend_Option_History_Label.Text = "アクセス履歴のエントリー数を設定します。（30 ～ 300）"
        End Select
        ' The control takes the value only after the cap and the range check above have been
        ' applied.
        Friend_Option_History_Entry_NumericUpDown.Value = dtOption_Select_35

        '---------------
        ' Unusedの表示
        '---------------

        ' Unusedの型
        Select Case dtIndex_Not_Use.Index_Type
            ' The index type letter picks one of four size buttons, and the font choice in
            ' dtOption_Select_25 picks the height column: 090 uses options 81 to 84, 095 uses 85
            ' to 88 and 100 uses 89 to 92. For example, type "L" with font choice 1 takes
            ' dtOption_Select_87. A type letter other than S, M, L or X leaves the preview height
            ' and dtOption_Nou_Use_Index_Type unchanged.
            Case "S"c
                Friend_Unused_Index_Size_S_RadioButton.Checked = True
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Not_Use.Index_Height = dtOption_Select_81
                    Case 1
                        dtIndex_Not_Use.Index_Height = dtOption_Select_85
                    Case 2
                        dtIndex_Not_Use.Index_Height = dtOption_Select_89
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Not_Use.Index_Height = dtOption_Select_81
                End Select

                ' The preview panel height follows the chosen index height, and the type is also
                ' stored as a number from 0 to 3 for S, M, L and X.
                Friend_Unused_Index_Image_Panel.Height = dtIndex_Not_Use.Index_Height
                dtOption_Nou_Use_Index_Type = 0
            Case "M"c
                Friend_Unused_Index_Size_M_RadioButton.Checked = True
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Not_Use.Index_Height = dtOption_Select_82
                    Case 1
                        dtIndex_Not_Use.Index_Height = dtOption_Select_86
                    Case 2
                        dtIndex_Not_Use.Index_Height = dtOption_Select_90
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Not_Use.Index_Height = dtOption_Select_82
                End Select
                Friend_Unused_Index_Image_Panel.Height = dtIndex_Not_Use.Index_Height
                dtOption_Nou_Use_Index_Type = 1
            Case "L"c
                Friend_Unused_Index_Size_L_RadioButton.Checked = True
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Not_Use.Index_Height = dtOption_Select_83
                    Case 1
                        dtIndex_Not_Use.Index_Height = dtOption_Select_87
                    Case 2
                        dtIndex_Not_Use.Index_Height = dtOption_Select_91
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Not_Use.Index_Height = dtOption_Select_83
                End Select
                Friend_Unused_Index_Image_Panel.Height = dtIndex_Not_Use.Index_Height
                dtOption_Nou_Use_Index_Type = 2
            Case "X"c
                Friend_Unused_Index_Size_X_RadioButton.Checked = True
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Not_Use.Index_Height = dtOption_Select_84
                    Case 1
                        dtIndex_Not_Use.Index_Height = dtOption_Select_88
                    Case 2
                        dtIndex_Not_Use.Index_Height = dtOption_Select_92
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Not_Use.Index_Height = dtOption_Select_84
                End Select
                Friend_Unused_Index_Image_Panel.Height = dtIndex_Not_Use.Index_Height
                dtOption_Nou_Use_Index_Type = 3
        End Select
        ' UnusedのButton/Image Width
        Friend_Unused_Index_Size_NumericUpDown.Value = dtIndex_Not_Use.Index_Button_Width
        ' UnusedのImage Width
        Friend_Unused_Index_Image_Panel.Width = dtIndex_Not_Use.Index_Width

        ' Unusedの文字寄せ
        Select Case dtIndex_Not_Use.Index_Text_Mode
            ' "C" centres and "L" left-aligns the preview button text; other letters leave both
            ' the radio buttons and the alignment unchanged.
            Case "C"c
                Friend_Unused_Index_Center_RadioButton.Checked = True
                Friend_Unused_Index_Button.TextAlign = ContentAlignment.MiddleCenter
            Case "L"c
                Friend_Unused_Index_Left_RadioButton.Checked = True
                Friend_Unused_Index_Button.TextAlign = ContentAlignment.MiddleLeft
        End Select

        ' Unused Colour
        Select Case dtIndex_Not_Use.Index_Color_No
            ' Every branch applies the same stored Index_Color; only the checked radio button and
            ' the stored colour number differ. A number outside 0 to 5 sets neither the button
            ' colour nor dtOption_Non_Use_Color_No.
            Case 0
                Friend_Unused_Index_Color_RadioButton_MidnightBlue.Checked = True
                Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                dtOption_Non_Use_Color_No = 0
            Case 1
                Friend_Unused_Index_Color_RadioButton_Indigo.Checked = True
                Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                dtOption_Non_Use_Color_No = 1
            Case 2
                Friend_Unused_Index_Color_RadioButton_Navy.Checked = True
                Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                dtOption_Non_Use_Color_No = 2
            Case 3
                Friend_Unused_Index_Color_RadioButton_SlateGray.Checked = True
                Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                dtOption_Non_Use_Color_No = 3
            Case 4
                Friend_Unused_Index_Color_RadioButton_Peru.Checked = True
                Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                dtOption_Non_Use_Color_No = 4
            Case 5
                Friend_Unused_Index_Color_RadioButton_Maroon.Checked = True
                Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                dtOption_Non_Use_Color_No = 5
        End Select
        ' Unused FontColour
        Friend_Unused_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

        ' Unused Icon/文字
        Friend_Unused_Index_Icon_001_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image1
        ' The four icon buttons show all four candidate images, so the user can compare them.
        Friend_Unused_Index_Icon_002_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image2
        Friend_Unused_Index_Icon_003_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image3
        Friend_Unused_Index_Icon_004_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image4

        ' The structure's icon number is replaced by the shared option value, and that number
        ' picks which of the four images becomes the current one. An out-of-range value, e.g. 7,
        ' falls back to image 1 and resets both numbers to 0.
        dtIndex_Not_Use.Index_Icon_Number = dtOption_Non_Use_Icon_No
        Select Case dtIndex_Not_Use.Index_Icon_Number
            Case 0
                dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image1
            Case 1
                dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image2
            Case 2
                dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image3
            Case 3
                dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image4
            Case Else
                dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image1
                dtIndex_Not_Use.Index_Icon_Number = 0
                dtOption_Non_Use_Icon_No = 0
        End Select
        ' This must follow the selection above, because the "S" branch shows the Index_Icon_Image
        ' chosen there; "N" clears the preview image, and any other mode leaves the preview
        ' untouched.
        Select Case dtIndex_Not_Use.Index_Icon_Mode
            Case "N"c
                Friend_Unused_Index_Icon_No_RadioButton.Checked = True
                Friend_Unused_Index_Image_Button.BackgroundImage = Nothing
            Case "S"c
                Friend_Unused_Index_Icon_Yes_RadioButton.Checked = True
                Friend_Unused_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
        End Select

        '--- 未使用INDEX設定値の読込
        ' 未使用INDEXの表示状態
        Select Case dtOption_Select_49
            ' 0 checks the open button and 1 the close button; other values leave both unchanged.
            Case 0
                Friend_Unused_Index_Open_RadioButton.Checked = True
            Case 1
                Friend_Unused_Index_Close_RadioButton.Checked = True
        End Select


        ' The status changes to "OPEN" only after every control holds its loaded value, and the
        ' panel mode is set to "Menu" before the final call.
        dtOption_Form_Status = "OPEN"
        Folder_Option_Pannel_Open_Mode = "Menu"

        ' Friend_Option_Select_Proc runs last, so it sees the status "OPEN", the panel mode "Menu"
        ' and the fully loaded controls.
        Call Friend_Option_Select_Proc()

    End Sub

End Class
