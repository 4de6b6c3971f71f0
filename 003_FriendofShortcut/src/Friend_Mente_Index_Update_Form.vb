' Edits one index entry, held in the shared record dtIndex_Update, through a floating dialog with
' a live preview button and panel that are rebuilt after each change. On load the form places
' itself beside the calling window and saves a copy of the record in dtIndex_Back for Reset. It
' then applies colors and fills every control from the record, keeping the mode flag at "INIT" so
' the change handlers that check it skip their work; the flag becomes "OPEN" at the end. Each edit
' handler writes one field of dtIndex_Update, sets dtUpdate_Form_Updata_Mode to "Size" or "Icon",
' and calls the shared preview builder, which branches on that mode. The apply and cancel buttons
' only set dtUpdate_Form_Return to "N" or "C" and the mode to "TERM" before closing, so the caller
' acts on the shared record. Hover handlers arm a timer that shows a positioned tooltip form only
' if the cursor stays still; System.Threading is imported for the sleeps that timer uses.
Imports System.Threading

''' <summary>
''' All input and output pass through module-level variables rather than properties. Before showing
''' the form, the caller must fill dtIndex_Update and the dtUpdate_Form_Call_Top, Left and Width
''' values. Afterwards it reads dtIndex_Update and dtUpdate_Form_Return.
''' </summary>
Public Class Friend_Mente_Index_Update_Form
    '**********************************************************************************
    '   Form_Master / Form_Master Start
    '**********************************************************************************

    '****************************************************************************************
    '   Form_Master    Friend_Mente_Index_Update_Form_Load
    '****************************************************************************************

    Private Sub Friend_Mente_Index_Update_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The designer font is captured first so its family can be reused when the preview button
        ' gets a new bold font at the chosen size below.
        Dim Button_001_Font As Drawing.Font = Friend_Index_Button.Font
        Dim Button_002_Font As Drawing.Font = Friend_Index_Image_Button.Font

        ' While the flag is "INIT", the radio button, width and line-mode handlers ignore the
        ' CheckedChanged and ValueChanged events raised as the load code sets control values.
        ' Without it, each assignment would rewrite dtIndex_Update and post a status message. The
        ' two line checkboxes and the icon-list radios do not test this flag, so their handlers
        ' still run during load.
        dtUpdate_Form_Mode = "INIT"

        ' The form keeps the caller's top if its whole height fits above dcWindows_Max_Height;
        ' otherwise its bottom edge is pulled up to that limit. Example: limit 1040, caller top
        ' 800, form height 400 gives 1200, which is over 1040, so the top becomes 640.
        If dcWindows_Max_Height >= dtUpdate_Form_Call_Top + Me.Height Then
            dtUpdate_Form_Top = dtUpdate_Form_Call_Top

        Else
            dtUpdate_Form_Top = dcWindows_Max_Height - Me.Height

        End If

        dtUpdate_Form_Left = dtUpdate_Form_Call_Left + Me.Width
        ' If the caller's left and width plus this form's width stay within dcWindows_Max_Width,
        ' the dialog opens against the caller's right edge. Otherwise its own right edge is placed on the
        ' caller's left edge.
        If dcWindows_Max_Width >= dtUpdate_Form_Call_Left + dtUpdate_Form_Call_Width + Me.Width Then
            ' Example for the right-hand case: caller left 100 and width 300, this form 500 wide,
            ' limit 1920. The sum 900 fits, so the form's left edge is placed at 400, touching the
            ' caller.
            dtUpdate_Form_Left = dtUpdate_Form_Call_Left + dtUpdate_Form_Call_Width

        Else
            ' Example for the left-hand case: caller left 1500 and width 300 give 2300 with a
            ' 500-wide form, which is over 1920, so the left edge becomes 1000 and the form ends
            ' where the caller begins.
            dtUpdate_Form_Left = dtUpdate_Form_Call_Left - Me.Width

        End If
        Me.Top = dtUpdate_Form_Top
        Me.Left = dtUpdate_Form_Left

        ' The apply-icon button stays disabled until an icon is clicked in the list, because at
        ' open nothing has been picked from the list.
        Friend_Index_Icon_Button.Enabled = False
        ' Reset later assigns dtIndex_Back back to dtIndex_Update. This snapshot must therefore be
        ' taken before any handler or builder below modifies the record.
        dtIndex_Back = dtIndex_Update

        ' dtOption_Select_25 chooses one of three preview font sizes: 0 gives 9.0, 1 gives 9.5 and
        ' 2 gives 10.0. The same three-way choice reappears in every height and text-count lookup
        ' in this form. Each group box title ends in two spaces, which Button_Item_Make later uses
        ' as the anchor for the status word.
        Select Case dtOption_Select_25
            Case Is = 0
                ' A new bold Font is built in the original family at the chosen point size. The
                ' preview button then shows text at the same size whose text counts are read from
                ' the matching Font_090, Font_095 or Font_100 column.
                Friend_Index_Button.Font = New System.Drawing.Font(Button_001_Font.FontFamily, 9, FontStyle.Bold)
                Friend_Updata_GroupBox_Image.Text = "＜インデックスのイメージ＞ Font 9.0  "
            Case Is = 1
                Friend_Index_Button.Font = New System.Drawing.Font(Button_001_Font.FontFamily, 9.5, FontStyle.Bold)
                Friend_Updata_GroupBox_Image.Text = "＜インデックスのイメージ＞ Font 9.5  "
            Case Is = 2
                Friend_Index_Button.Font = New System.Drawing.Font(Button_001_Font.FontFamily, 10, FontStyle.Bold)
                Friend_Updata_GroupBox_Image.Text = "＜インデックスのイメージ＞ Font 10.0  "
            Case Else
                ' Any value outside 0 to 2 is written back to the shared option as 0, so every
                ' later Select Case on it, here and elsewhere, takes the 9.0 branch instead of
                ' repeating the fallback.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New System.Drawing.Font(Button_001_Font.FontFamily, 9, FontStyle.Bold)
                Friend_Updata_GroupBox_Image.Text = "＜インデックスのイメージ＞ Font 9.0  "
        End Select

        'Form_Color_Set_up / Form_Color_Set_up Start

        Call Friend_Mente_Update_Sub_Form_Color_Setup()

        'Form_Color_Set_up / Form_Color_Set_up End

        'Button_Item_Make / Button_Item_Make Start
        'Index_Item_Make / Index_Item_Make Start

        Call Friend_Mente_Update_Sub_Button_Item_Make()

        ' Order matters here. Button_Item_Make fills the controls and copies the record's icon
        ' into dtUpdate_Form_Select_Icon and Entry. The "Size" pass then builds the preview
        ' caption from the record. The "Icon" pass writes that same selection back into the record
        ' and shows its image.
        dtUpdate_Form_Updata_Mode = "Size"
        Call Friend_Mente_Update_Sub_Index_Item_Make()

        dtUpdate_Form_Updata_Mode = "Icon"
        Call Friend_Mente_Update_Sub_Index_Item_Make()

        ' The status label starts empty; the load-time runs of the checkbox and radio handlers may
        ' have written messages, and this clears them.
        Friend_Update_Form_Msg_Label.Text = ""
        ' The comment text box stays disabled until the comment checkbox is ticked, so the stored
        ' Name cannot be typed over by accident.
        Friend_Update_Image_Comment_TextBox.Enabled = False
        ' TopMost keeps the dialog above the caller while editing; clicking the move button turns
        ' it off again.
        Me.TopMost = True

        'Button_Item_Make / Button_Item_Make End
        'Index_Item_Make / Index_Item_Make End

        dtUpdate_Form_Mode = "OPEN"


    End Sub

    '**********************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Mente_Update_Form Start
    '**********************************************************************************************

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Form_Color_Set_up
    '****************************************************************************************
    Private Sub Friend_Mente_Update_Sub_Form_Color_Setup()

        'Form_Color_Set_up / Form_Color_Set_up Start

        Me.BackColor = dtOption_Color_Form_Color

        ' Only the form itself and its five command-style buttons take the shared option colors
        ' here. The before, after and preview buttons are colored from the record in
        ' Button_Item_Make, so Reset calls both routines.
        Me.ForeColor = dtOption_Color_Form_Font

        ' Each button gets the shared menu button back color and menu font color, so all command
        ' buttons look alike whatever the form colors are.
        Friend_Update_Form_移動_Button.BackColor = dtOption_Color_Menu_Button

        Friend_Update_Form_移動_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Update_Form_リセット_Button.BackColor = dtOption_Color_Menu_Button

        Friend_Update_Form_リセット_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Update_Form_反映_Button.BackColor = dtOption_Color_Menu_Button

        Friend_Update_Form_反映_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Update_Form_キャンセル_Button.BackColor = dtOption_Color_Menu_Button

        Friend_Update_Form_キャンセル_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Update_Image_Comment_Button.BackColor = dtOption_Color_Menu_Button

        Friend_Update_Image_Comment_Button.ForeColor = dtOption_Color_Menu_Button_Font

        'Form_Color_Set_up / Form_Color_Set_up End

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Button_Item_Make
    '****************************************************************************************
    Private Sub Friend_Mente_Update_Sub_Button_Item_Make()

        'Button_Item_Make / Button_Item_Make Start

        'Index_Size_Make / Index_Size_Make Start

        Call Friend_Module_Master_Index_Height_Size_Make()

        ' Fills every editing control and the preview from dtIndex_Update. It is called at load
        ' and again by Reset. During Reset the mode is "OPEN", so each control whose value
        ' actually changes here fires its own handler, which writes the record and rebuilds the
        ' preview as well.
        With dtIndex_Update
            ' Index_Type S, M, L or X picks the height radio and the panel height. The heights
            ' come from a grid of option values: 81 to 84 for font size 0, 85 to 88 for size 1,
            ' and 89 to 92 for size 2, in S, M, L, X order. An unknown type leaves the radios and
            ' panel height as they were.
            Select Case .Index_Type
                Case Is = "S"
                    Friend_Index_Height_S_RadioButton.Checked = True
                    Select Case dtOption_Select_25
                        Case Is = 0
                            Friend_Index_Panel.Height = dtOption_Select_81
                        Case Is = 1
                            Friend_Index_Panel.Height = dtOption_Select_85
                        Case Is = 2
                            Friend_Index_Panel.Height = dtOption_Select_89
                        Case Else
                            dtOption_Select_25 = 0
                            Friend_Index_Panel.Height = dtOption_Select_81
                    End Select
                Case Is = "M"
                    Friend_Index_Height_M_RadioButton.Checked = True
                    Select Case dtOption_Select_25
                        Case Is = 0
                            Friend_Index_Panel.Height = dtOption_Select_82
                        Case Is = 1
                            Friend_Index_Panel.Height = dtOption_Select_86
                        Case Is = 2
                            Friend_Index_Panel.Height = dtOption_Select_90
                        Case Else
                            dtOption_Select_25 = 0
                            Friend_Index_Panel.Height = dtOption_Select_82
                    End Select
                Case Is = "L"
                    Friend_Index_Height_L_RadioButton.Checked = True
                    Select Case dtOption_Select_25
                        Case Is = 0
                            Friend_Index_Panel.Height = dtOption_Select_83
                        Case Is = 1
                            Friend_Index_Panel.Height = dtOption_Select_87
                        Case Is = 2
                            Friend_Index_Panel.Height = dtOption_Select_91
                        Case Else
                            dtOption_Select_25 = 0
                            Friend_Index_Panel.Height = dtOption_Select_83
                    End Select
                Case Is = "X"
                    Friend_Index_Height_X_RadioButton.Checked = True
                    Select Case dtOption_Select_25
                        Case Is = 0
                            Friend_Index_Panel.Height = dtOption_Select_84
                        Case Is = 1
                            Friend_Index_Panel.Height = dtOption_Select_88
                        Case Is = 2
                            Friend_Index_Panel.Height = dtOption_Select_92
                        Case Else
                            dtOption_Select_25 = 0
                            Friend_Index_Panel.Height = dtOption_Select_84
                    End Select
            End Select
            ' Only a Button_Width inside the inclusive range dtIndex_Form_Width_Mini to
            ' dtIndex_Form_Width_Max is kept. Otherwise the record is reset to dtOption_Select_08,
            ' with the panel Width 24 larger. Example: if that option is 120, Button_Width becomes
            ' 120 and Width becomes 144, the same 24-pixel margin the width handler adds.
            If .Button_Width >= dtIndex_Form_Width_Mini And
               .Button_Width <= dtIndex_Form_Width_Max Then
            Else
                .Width = dtOption_Select_08 + 24
                .Button_Width = dtOption_Select_08
            End If
            ' A NumericUpDown throws ArgumentOutOfRangeException if the value lies outside its
            ' Minimum and Maximum, so the range check above keeps this assignment within the
            ' control's limits only if those limits cover the Mini to Max range.
            Friend_Index_Width_NumericUpDown.Value = .Button_Width
            Friend_Index_Panel.Width = .Width
            Select Case .Image_ID
                Case Is = "I"
                    Friend_Index_Icon_Image_RadioButton.Checked = True
                    Friend_Index_Image_Button.BackgroundImage = dtImage(.Image_Number - 1).Image
                Case Is = "F"
                    Friend_Index_Icon_Folder_RadioButton.Checked = True
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(.Image_Number - 1).Image
                Case Is = "A"
                    Friend_Index_Icon_ABC_RadioButton.Checked = True
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(.Image_Number - 1).Image
                Case Is = "P"
                    Friend_Index_Icon_Prog_RadioButton.Checked = True
                    Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(.Image_Number - 1).Image
                Case Else
                    Friend_Index_Icon_ABC_RadioButton.Checked = True
                    Friend_Index_Image_Button.BackgroundImage = Nothing
            End Select
            ' The status word is appended to the group box title set at load, after any earlier
            ' status word is removed. Statuses other than A, D and H add nothing.
            Friend_Updata_GroupBox_Image.Text = Friend_Updata_GroupBox_Image.Text.Substring(0, Friend_Updata_GroupBox_Image.Text.LastIndexOf("  ", StringComparison.Ordinal) + 2)
            ' Example: title "＜…＞ Font 9.0  Hold". LastIndexOf finds the two spaces before "Hold",
            ' and Substring keeps everything through them. For status A the result is "＜…＞ Font
            ' 9.0  Activ", so repeated calls from Reset never stack status words.
            Select Case .Status
                Case Is = "A"
                    Friend_Updata_GroupBox_Image.Text = Friend_Updata_GroupBox_Image.Text + "Activ"
                Case Is = "D"
                    Friend_Updata_GroupBox_Image.Text = Friend_Updata_GroupBox_Image.Text + "Delete"
                Case Is = "H"
                    Friend_Updata_GroupBox_Image.Text = Friend_Updata_GroupBox_Image.Text + "Hold"
            End Select
            ' Line_Mode F, D or P checks the matching line-mode radio. Any other value leaves
            ' whichever radio was already checked, so the radios can disagree with the record.
            Select Case .Line_Mode
                Case Is = "F"
                    Friend_Update_Lin_File_Dir_RadioButton.Checked = True
                Case Is = "D"
                    Friend_Update_Lin_Dir_File_RadioButton.Checked = True
                Case Is = "P"
                    Friend_Update_Lin_Path_RadioButton.Checked = True
            End Select
            ' The before swatch shows the application default color pair for the entry's ID group:
            ' F and W use the folder colors, C, L and U the shortcut colors, D the file colors.
            ' Other IDs leave the swatch colors unchanged.
            Select Case .ID
                Case Is = "F", "W"
                    Friend_Update_Image_Before_Button.BackColor = dtOption_Color_Index_Folder_Back
                    Friend_Update_Image_Before_Button.ForeColor = dtOption_Color_Index_Folder_Font
                Case Is = "C", "L", "U"
                    Friend_Update_Image_Before_Button.BackColor = dtOption_Color_Shcat_Button
                    Friend_Update_Image_Before_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                Case Is = "D"
                    Friend_Update_Image_Before_Button.BackColor = dtOption_Color_Index_File_Back
                    Friend_Update_Image_Before_Button.ForeColor = dtOption_Color_Index_File_Font
            End Select
            ' These handlers do not test the mode flag. When the checkbox state actually changes,
            ' its handler writes the same Y or N back into the record and rebuilds the preview
            ' caption. Any value other than Y or N leaves the box as it was.
            Select Case .Comment_Line
                Case Is = "N"
                    Friend_Mente_Comment_CheckBox.Checked = False
                Case Is = "Y"
                    Friend_Mente_Comment_CheckBox.Checked = True
            End Select
            Select Case .Fuka_Line
                Case Is = "N"
                    Friend_Mente_Fuka_CheckBox.Checked = False
                Case Is = "Y"
                    Friend_Mente_Fuka_CheckBox.Checked = True
            End Select

            ' The title reports how many per-index color slots in dtIndex_Color are in use against
            ' the capacity dtIndex_Color_Max_Entry. The After swatch handler refreshes it after
            ' each commit.
            Friend_Update_GroupBox_Color.Text = "＜背景色、フォント職の編集＞ 使用中インデッス個別カラー" & dtIndex_Color_Use_Entry & " / " & dtIndex_Color_Max_Entry

            ' Color_Mode "N" means the preview uses the app default pair just placed on the before
            ' swatch, and the after swatch is cleared and disabled. "S" means the record's own
            ' colors live in dtIndex_Color slots Color_B_No and Color_F_No, which are loaded into
            ' the dtUpdate_Form_After values and shown on both swatch and preview.
            Select Case .Color_Mode
                Case Is = "N"
                    Friend_Index_Button.BackColor = Friend_Update_Image_Before_Button.BackColor
                    Friend_Index_Button.ForeColor = Friend_Update_Image_Before_Button.ForeColor
                    ' Assigning Nothing sets the back color to Color.Empty, which a WinForms
                    ' control treats as "use the parent's back color", so the swatch looks blank.
                    Friend_Update_Image_After_Button.BackColor = Nothing
                    Friend_Update_Image_After_Button.Enabled = False
                    dtUpdate_Form_After_Mode = "N"
                Case Is = "S"
                    ' Slot numbers are 1-based and 0 means no slot. With 0 the After values keep
                    ' whatever an earlier entry or dialog left in them. Example: Color_B_No 3
                    ' reads dtIndex_Color(2) and builds the color with Color.FromArgb in alpha,
                    ' red, green, blue order.
                    If .Color_B_No > 0 Then
                        dtIndex_Color_Entry = .Color_B_No
                        dtUpdate_Form_After_Back_Color_No = .Color_B_No
                        dtUpdate_Form_After_Back_Color_Name = dtIndex_Color(dtIndex_Color_Entry - 1).Color_Name
                        dtUpdate_Form_After_Back_Color = Color.FromArgb(dtIndex_Color(dtIndex_Color_Entry - 1).Color_A_No, dtIndex_Color(dtIndex_Color_Entry - 1).Color_R_No, dtIndex_Color(dtIndex_Color_Entry - 1).Color_G_No, dtIndex_Color(dtIndex_Color_Entry - 1).Color_B_No)
                        dtUpdate_Form_After_Back_Color_G = dtIndex_Color(dtIndex_Color_Entry - 1).Color_G_No
                        dtUpdate_Form_After_Back_Color_R = dtIndex_Color(dtIndex_Color_Entry - 1).Color_R_No
                        dtUpdate_Form_After_Back_Color_B = dtIndex_Color(dtIndex_Color_Entry - 1).Color_B_No
                        dtUpdate_Form_After_Back_Color_A = dtIndex_Color(dtIndex_Color_Entry - 1).Color_A_No
                    End If
                    If .Color_F_No > 0 Then
                        dtIndex_Color_Entry = .Color_F_No
                        dtUpdate_Form_After_Font_Color_No = .Color_F_No
                        dtUpdate_Form_After_Font_Color_Name = dtIndex_Color(dtIndex_Color_Entry - 1).Color_Name
                        dtUpdate_Form_After_Font_Color = Color.FromArgb(dtIndex_Color(dtIndex_Color_Entry - 1).Color_A_No, dtIndex_Color(dtIndex_Color_Entry - 1).Color_R_No, dtIndex_Color(dtIndex_Color_Entry - 1).Color_G_No, dtIndex_Color(dtIndex_Color_Entry - 1).Color_B_No)
                        dtUpdate_Form_After_Font_Color_G = dtIndex_Color(dtIndex_Color_Entry - 1).Color_G_No
                        dtUpdate_Form_After_Font_Color_R = dtIndex_Color(dtIndex_Color_Entry - 1).Color_R_No
                        dtUpdate_Form_After_Font_Color_B = dtIndex_Color(dtIndex_Color_Entry - 1).Color_B_No
                        dtUpdate_Form_After_Font_Color_A = dtIndex_Color(dtIndex_Color_Entry - 1).Color_A_No
                    End If
                    Friend_Update_Image_After_Button.BackColor = dtUpdate_Form_After_Back_Color
                    Friend_Update_Image_After_Button.ForeColor = dtUpdate_Form_After_Font_Color
                    Friend_Index_Button.BackColor = dtUpdate_Form_After_Back_Color
                    Friend_Index_Button.ForeColor = dtUpdate_Form_After_Font_Color
                    ' In S mode the after swatch is clickable. dtUpdate_Form_After_Mode records
                    ' which of the two modes the swatch was set up for.
                    Friend_Update_Image_After_Button.Enabled = True
                    dtUpdate_Form_After_Mode = "S"
            End Select

            ' The selection variables are seeded from the record. The "Icon" pass of the builder
            ' therefore writes back the entry's own icon, not a selection left over from an
            ' earlier use of the dialog.
            dtUpdate_Form_Select_Icon = dtIndex_Update.Image_ID
            dtUpdate_Form_Select_Entry = dtIndex_Update.Image_Number
            ' The size check routine receives the record through the shared dtIndex_Param, so that
            ' variable has to be assigned just before the call.
            dtIndex_Param = dtIndex_Update
            Call Friend_Module_Master_Sub_Index_Botton_Size_Check()

        End With

        'Button_Item_Make / Button_Item_Make End

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Button_Item_Make
    '****************************************************************************************
    Private Sub Friend_Mente_Update_Sub_Index_Item_Make()

        'Index_Item_Make / Index_Item_Make Start

        'Index_Size_Change / Index_Size_Change Start

        Select Case dtUpdate_Form_Updata_Mode
            ' "Size" recomputes Text_Count for the current button width and font size, then
            ' rebuilds the preview caption. It runs after every change to height, width, line
            ' mode, comment or extra-line settings.
            Case Is = "Size"

                ' Finds the first entry e for which dtFont(e - 1).Width is no more than
                ' Button_Width while dtFont(e).Width is larger, so row e - 1 is the widest row
                ' that still fits. Example with widths 100, 120, 140 and Button_Width 130: e = 1
                ' fails because 120 is not above 130; e = 2 passes, so row 1 (width 120) is used.
                For dtFont_Dara_Entry = 1 To dtFont_Dara_Max_Entry
                    If dtFont(dtFont_Dara_Entry - 1).Width <= dtIndex_Update.Button_Width And
                       dtFont(dtFont_Dara_Entry).Width > dtIndex_Update.Button_Width Then
                        Exit For
                    End If
                Next dtFont_Dara_Entry
                ' When no row matches, the VB For loop leaves its counter at dtFont_Dara_Max_Entry
                ' + 1, which this test detects. The last row, dtFont_Dara_Max_Entry - 1, is then
                ' used, which covers widths at or beyond the widest row.
                If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
                    ' The column matches the preview font chosen at load: Font_090 for size 0,
                    ' Font_095 for 1, Font_100 for 2. Text_Count therefore follows both the width
                    ' and the font size.
                    Select Case dtOption_Select_25
                        Case Is = 0
                            dtIndex_Update.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                        Case Is = 1
                            dtIndex_Update.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095
                        Case Is = 2
                            dtIndex_Update.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100
                        Case Else
                            dtOption_Select_25 = 0
                            dtIndex_Update.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                    End Select
                Else
                    Select Case dtOption_Select_25
                        Case Is = 0
                            dtIndex_Update.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                        Case Is = 1
                            dtIndex_Update.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                        Case Is = 2
                            dtIndex_Update.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                        Case Else
                            dtOption_Select_25 = 0
                            dtIndex_Update.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                    End Select
                End If

                ' The text edit routine receives the updated record through dtIndex_Param, and the
                ' caption lines it produces are then read from dtButton_Edit as Button_01 to
                ' Button_04.
                dtIndex_Param = dtIndex_Update

                Call Friend_Module_Index_Sub_Button_Text_Edit()

                With dtButton_Edit
                    ' Lines are joined with CR LF (Chr(13) and Chr(10)). S shows two lines. M adds
                    ' at most one more line: Button_04 when Fuka_Line is Y, otherwise Button_03
                    ' when Comment_Line is Y. L and X can show four: Button_04 if Fuka is Y, then
                    ' Button_03 if Comment is Y. Example: M with both Y shows 01, 02 and 04 only.
                    Select Case dtIndex_Update.Index_Type
                        Case Is = "S"
                            Friend_Index_Button.Text = .Button_01 & Chr(13) & Chr(10) & .Button_02
                        Case Is = "M"
                            Friend_Index_Button.Text = .Button_01 & Chr(13) & Chr(10) & .Button_02
                            Select Case dtIndex_Update.Fuka_Line
                                Case Is = "N"
                                    Select Case dtIndex_Update.Comment_Line
                                        Case Is = "N"
                                        Case Is = "Y"
                                            Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & .Button_03
                                    End Select
                                Case Is = "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & .Button_04
                            End Select
                        Case Is = "L"
                            Friend_Index_Button.Text = .Button_01 & Chr(13) & Chr(10) & .Button_02
                            Select Case dtIndex_Update.Fuka_Line
                                Case Is = "N"
                                Case Is = "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & .Button_04
                            End Select
                            Select Case dtIndex_Update.Comment_Line
                                Case Is = "N"
                                Case Is = "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & .Button_03
                            End Select
                        Case Is = "X"
                            Friend_Index_Button.Text = .Button_01 & Chr(13) & Chr(10) & .Button_02
                            Select Case dtIndex_Update.Fuka_Line
                                Case Is = "N"
                                Case Is = "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & .Button_04
                            End Select
                            Select Case dtIndex_Update.Comment_Line
                                Case Is = "N"
                                Case Is = "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & .Button_03
                            End Select
                    End Select
                End With

                'Index_Size_Change / Index_Size_Change End

            Case Is = "Icon"

                ' "Icon" copies the pending selection, set by the list click or seeded by
                ' Button_Item_Make, into the record and shows its image. Image_Number is 1-based.
                ' "N" clears the image, and any other ID leaves the previous image in place.
                With dtIndex_Update
                    .Image_ID = dtUpdate_Form_Select_Icon
                    .Image_Number = dtUpdate_Form_Select_Entry
                    Select Case .Image_ID
                        Case Is = "I"
                            Friend_Index_Image_Button.BackgroundImage = dtImage(.Image_Number - 1).Image
                        Case Is = "F"
                            Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(.Image_Number - 1).Image
                        Case Is = "A"
                            Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(.Image_Number - 1).Image
                        Case Is = "P"
                            Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(.Image_Number - 1).Image
                        Case Is = "N"
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                    End Select

                End With

        End Select

        'Index_Item_Make / Index_Item_Make End

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / 移動Button Click
    '****************************************************************************************
    Private Sub Friend_Update_Form_移動_Button_Click(sender As Object, e As EventArgs) Handles Friend_Update_Form_移動_Button.Click

        'Form_Move / Form_Move Start

        Me.TopMost = True
        ' Setting TopMost to True and then False brings the dialog to the front once and then ends
        ' the always-on-top state set at load, so other windows can cover it afterwards.
        Me.TopMost = False

        'Form_Move / Form_Move End

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / 
    '****************************************************************************************
    Private Sub Friend_Mente_Index_Update_Form_MouseDown(
                sender As Object,
                e As MouseEventArgs) _
                Handles MyBase.MouseDown,
                Friend_Update_Form_移動_Button.MouseDown

        ' Only the left button records a grab point. The point is in the sender's client
        ' coordinates, either the form or the move button; the MouseMove from the same control
        ' uses the same frame.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then

            dtProgram_Point = New Point(e.X, e.Y)

        End If

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / 
    '****************************************************************************************
    Private Sub Friend_Mente_Index_Update_Form_MouseMove(
                sender As Object,
                e As MouseEventArgs) _
                Handles MyBase.MouseMove,
                Friend_Update_Form_移動_Button.MouseMove

        ' The form shifts by the cursor's distance from the grab point. Because the grabbed
        ' control moves with the form, the grab offset stays fixed while dragging. Example: grab
        ' at (10, 5) and cursor now at (25, 5) moves the form 15 pixels right.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Me.Left += e.X - dtProgram_Point.X
            Me.Top += e.Y - dtProgram_Point.Y
            ' Once the top edge comes within 48 pixels of dcWindows_Max_Height, the form is pinned
            ' so that only a move-button height remains above the limit. Example: limit 1040 and
            ' button height 30 set the top to 1010.
            If dcWindows_Max_Height - 48 <= Me.Top Then
                Me.Top = dcWindows_Max_Height - Friend_Update_Form_移動_Button.Height
            End If
            ' The form is stopped where the move button's right edge meets dcWindows_Max_Width.
            ' Example: limit 1920, button left 400 and width 80 cap the form's Left at 1440.
            If dcWindows_Max_Width <= Me.Left + Friend_Update_Form_移動_Button.Left + Friend_Update_Form_移動_Button.Width Then
                Me.Left = dcWindows_Max_Width - (Friend_Update_Form_移動_Button.Left + Friend_Update_Form_移動_Button.Width)
            End If
        End If

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Form_リセット_Button_Click　Button Click
    '****************************************************************************************
    Private Sub Friend_Update_Form_リセット_Button_Click(sender As Object, e As EventArgs) Handles Friend_Update_Form_リセット_Button.Click

        ' The snapshot from load replaces the edited record, then colors and controls are rebuilt
        ' from it. The preview caption is rebuilt here only through the handlers of controls whose
        ' values change during that rebuild.
        dtIndex_Update = dtIndex_Back

        Call Friend_Mente_Update_Sub_Form_Color_Setup()
        Call Friend_Mente_Update_Sub_Button_Item_Make()

        Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報をリセットしました。"

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Form_反映_Button_Click　Button Click
    '****************************************************************************************
    Private Sub Friend_Update_Form_反映_Button_Click(sender As Object, e As EventArgs) Handles Friend_Update_Form_反映_Button.Click

        ' Apply returns "N" through dtUpdate_Form_Return, distinct from the "C" that Cancel
        ' returns, and leaves the edited dtIndex_Update in place for the caller. "TERM" marks the
        ' dialog as finished.
        dtUpdate_Form_Return = "N"
        dtUpdate_Form_Mode = "TERM"
        Me.Close()
        Me.Dispose()

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Form_キャンセル_Button_Click　Button Click
    '****************************************************************************************
    Private Sub Friend_Update_Form_キャンセル_Button_Click(sender As Object, e As EventArgs) Handles Friend_Update_Form_キャンセル_Button.Click

        ' Cancel returns "C". The record itself is not restored here, so it is up to the caller to
        ' use or discard dtIndex_Update according to this code.
        dtUpdate_Form_Return = "C"
        dtUpdate_Form_Mode = "TERM"
        Me.Close()
        Me.Dispose()

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Height_S_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Index_Height_S_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Height_S_RadioButton.CheckedChanged

        ' CheckedChanged fires both for the radio being cleared and for the one being checked.
        ' Only the newly checked radio acts, and only once the form is open. The S height depends
        ' on font size: options 81, 85 or 89 for size 0, 1 or 2.
        If dtUpdate_Form_Mode = "OPEN" Then
            If Friend_Index_Height_S_RadioButton.Checked = True Then
                dtIndex_Update.Index_Type = "S"
                Select Case dtOption_Select_25
                    Case Is = 0
                        dtIndex_Update.Height = dtOption_Select_81
                    Case Is = 1
                        dtIndex_Update.Height = dtOption_Select_85
                    Case Is = 2
                        dtIndex_Update.Height = dtOption_Select_89
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Update.Height = dtOption_Select_81
                End Select
                ' The panel height follows the record so the preview shows the new height, and the
                ' "Size" pass rebuilds the caption, because S shows fewer lines than the other
                ' types.
                Friend_Index_Panel.Height = dtIndex_Update.Height

                dtUpdate_Form_Updata_Mode = "Size"
                Call Friend_Mente_Update_Sub_Index_Item_Make()

                Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の縦サイズを(Ｓ)に変更しました。"

            End If
        End If


    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Height_M_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Index_Height_M_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Height_M_RadioButton.CheckedChanged

        ' Same steps as the S handler, using options 82, 86 or 90 by font size; M adds at most one
        ' line beyond the first two.
        If dtUpdate_Form_Mode = "OPEN" Then
            If Friend_Index_Height_M_RadioButton.Checked = True Then
                dtIndex_Update.Index_Type = "M"
                Select Case dtOption_Select_25
                    Case Is = 0
                        dtIndex_Update.Height = dtOption_Select_82
                    Case Is = 1
                        dtIndex_Update.Height = dtOption_Select_86
                    Case Is = 2
                        dtIndex_Update.Height = dtOption_Select_90
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Update.Height = dtOption_Select_82
                End Select
                Friend_Index_Panel.Height = dtIndex_Update.Height

                dtUpdate_Form_Updata_Mode = "Size"
                Call Friend_Mente_Update_Sub_Index_Item_Make()

                Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の縦サイズを(Ｍ)に変更しました。"

            End If
        End If


    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Height_L_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Index_Height_L_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Height_L_RadioButton.CheckedChanged

        ' Same steps as the S handler, using options 83, 87 or 91 by font size; L can show up to
        ' four caption lines.
        If dtUpdate_Form_Mode = "OPEN" Then
            If Friend_Index_Height_L_RadioButton.Checked = True Then
                dtIndex_Update.Index_Type = "L"
                Select Case dtOption_Select_25
                    Case Is = 0
                        dtIndex_Update.Height = dtOption_Select_83
                    Case Is = 1
                        dtIndex_Update.Height = dtOption_Select_87
                    Case Is = 2
                        dtIndex_Update.Height = dtOption_Select_91
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Update.Height = dtOption_Select_83
                End Select
                Friend_Index_Panel.Height = dtIndex_Update.Height

                dtUpdate_Form_Updata_Mode = "Size"
                Call Friend_Mente_Update_Sub_Index_Item_Make()

                Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の縦サイズを(Ｌ)に変更しました。"

            End If
        End If


    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Height_X_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Index_Height_X_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Height_X_RadioButton.CheckedChanged

        ' Same steps as the S handler, using options 84, 88 or 92 by font size; X follows the same
        ' caption rules as L.
        If dtUpdate_Form_Mode = "OPEN" Then
            If Friend_Index_Height_X_RadioButton.Checked = True Then
                dtIndex_Update.Index_Type = "X"
                Select Case dtOption_Select_25
                    Case Is = 0
                        dtIndex_Update.Height = dtOption_Select_84
                    Case Is = 1
                        dtIndex_Update.Height = dtOption_Select_88
                    Case Is = 2
                        dtIndex_Update.Height = dtOption_Select_92
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Update.Height = dtOption_Select_84
                End Select
                Friend_Index_Panel.Height = dtIndex_Update.Height

                dtUpdate_Form_Updata_Mode = "Size"
                Call Friend_Mente_Update_Sub_Index_Item_Make()

                Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の縦サイズを(Ｘ)に変更しました。"

            End If
        End If


    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Width_NumericUpDown　Button Change
    '****************************************************************************************
    Private Sub Friend_Index_Width_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Width_NumericUpDown.ValueChanged

        ' Ignored during load, so the value set from the record does not trigger a rebuild.
        If dtUpdate_Form_Mode = "OPEN" Then

            dtButton_Text_Value = Friend_Index_Width_NumericUpDown.Value

            dtIndex_Update.Button_Width = dtButton_Text_Value
            ' The panel is kept 24 pixels wider than the button, the same margin the load fallback
            ' uses. Example: 150 gives a panel 174 wide. The "Size" pass then picks a new
            ' Text_Count for the new width.
            dtIndex_Update.Width = dtIndex_Update.Button_Width + 24
            Friend_Index_Panel.Width = dtIndex_Update.Width

            dtUpdate_Form_Updata_Mode = "Size"

            Call Friend_Mente_Update_Sub_Index_Item_Make()

            Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の横サイズを(" & dtIndex_Update.Button_Width & ")に変更しました。"

        End If

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Icon_Image_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Index_Icon_Image_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Icon_Image_RadioButton.CheckedChanged

        Dim Icon_Image_Member As New ListViewItem
        Dim P_Entry As Short
        Dim Icon_Name(200, 2) As String

        ' Only the newly checked radio refills the list; the cleared radio's event still clears
        ' the status message. BeginUpdate and EndUpdate suspend redrawing while every item is
        ' replaced.
        If Friend_Index_Icon_Image_RadioButton.Checked = True Then

            Friend_Index_Icon_ListView.BeginUpdate()
            Friend_Index_Icon_ListView.Items.Clear()

            Friend_Index_Icon_ListView.View = View.SmallIcon
            ' The list borrows the main form's image list for this table. ImageIndex is set to the
            ' entry number minus one, so list position n shows image n.
            Friend_Index_Icon_ListView.SmallImageList = Friend_Main_Form.Friend_Image_ImageList


            ' Items are added in table order, one per entry from 1 to dtIcon_Image_Last_Entry. The
            ' click handler relies on this when it turns a selected index back into an entry
            ' number.
            For dtIcon_Image_Entry = 1 To dtIcon_Image_Last_Entry

                Icon_Image_Member = New ListViewItem()
                Icon_Image_Member.ImageIndex = dtIcon_Image_Entry - 1
                Dim Image_Title = " " & dtIcon_Image(dtIcon_Image_Entry - 1).Name
                Icon_Image_Member.Text = Image_Title
                Dim Full_Name = dtIcon_Image(dtIcon_Image_Entry - 1).Name
                Icon_Image_Member.SubItems.Add(Full_Name)
                Friend_Index_Icon_ListView.Items.Add(Icon_Image_Member)

            Next dtIcon_Image_Entry
            Friend_Index_Icon_ListView.EndUpdate()

            ' The list type is read by the click handler to decide which table a selected index
            ' refers to.
            dtUpdate_Form_Select_Type = "I"

            ' The apply-icon button is disabled on every list switch so that a selection made in
            ' the previous list cannot be applied; a new click in this list enables it again.
            Friend_Index_Icon_Button.Enabled = False

        End If
        Friend_Update_Form_Msg_Label.Text = ""

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Icon_Folder_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Index_Icon_Folder_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Icon_Folder_RadioButton.CheckedChanged

        Dim Icon_Folder_Member As New ListViewItem
        Dim P_Entry As Short
        Dim Icon_Name(200, 2) As String

        If Friend_Index_Icon_Folder_RadioButton.Checked = True Then

            Friend_Index_Icon_ListView.BeginUpdate()
            Friend_Index_Icon_ListView.Items.Clear()

            Friend_Index_Icon_ListView.View = View.SmallIcon
            ' Same pattern as the image list, but using the folder image list and the folder table
            ' up to dtIcon_Folder_Last_Entry.
            Friend_Index_Icon_ListView.SmallImageList = Friend_Main_Form.Friend_Folder_ImageList

            For dtIcon_Folder_Entry = 1 To dtIcon_Folder_Last_Entry

                Icon_Folder_Member = New ListViewItem()
                Icon_Folder_Member.ImageIndex = dtIcon_Folder_Entry - 1
                Dim Image_Title = " " & dtIcon_Folder(dtIcon_Folder_Entry - 1).Name
                Icon_Folder_Member.Text = Image_Title
                ' The subitem shows a fixed three-digit number: Strings.Right("000" & 7, 3) gives
                ' "007" and 123 gives "123", while 1234 would give "234".
                Dim Full_Name = "  Folder_" & Strings.Right("000" & dtIcon_Folder_Entry, 3) & " "
                Icon_Folder_Member.SubItems.Add(Full_Name)
                Friend_Index_Icon_ListView.Items.Add(Icon_Folder_Member)

            Next dtIcon_Folder_Entry
            Friend_Index_Icon_ListView.EndUpdate()

            dtUpdate_Form_Select_Type = "F"

            Friend_Index_Icon_Button.Enabled = False

        End If
        Friend_Update_Form_Msg_Label.Text = ""

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Icon_ABC_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Index_Icon_ABC_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Icon_ABC_RadioButton.CheckedChanged

        Dim Icon_ABC_Member As New ListViewItem
        Dim P_Entry As Short
        Dim Icon_Name(70, 2) As String

        If Friend_Index_Icon_ABC_RadioButton.Checked = True Then

            Friend_Index_Icon_ListView.BeginUpdate()
            Friend_Index_Icon_ListView.Items.Clear()

            Friend_Index_Icon_ListView.View = View.SmallIcon
            ' Same pattern, using the letter image list and the letter table up to
            ' dtIcon_ABC_Last_Entry.
            Friend_Index_Icon_ListView.SmallImageList = Friend_Main_Form.Friend_ABC_ImageList

            For dtIcon_ABC_Entry = 1 To dtIcon_ABC_Last_Entry

                Icon_ABC_Member = New ListViewItem()
                Icon_ABC_Member.ImageIndex = dtIcon_ABC_Entry - 1
                Dim Image_Title As String = dtIcon_ABC(dtIcon_ABC_Entry - 1).Name
                Icon_ABC_Member.Text = " " & Image_Title
                ' The subitem is the first character of the name via Mid; an empty name gives an
                ' empty subitem.
                Dim Full_Name = Mid(Image_Title, 1, 1)
                Icon_ABC_Member.SubItems.Add(Full_Name)
                Friend_Index_Icon_ListView.Items.Add(Icon_ABC_Member)

            Next dtIcon_ABC_Entry
            Friend_Index_Icon_ListView.EndUpdate()

            dtUpdate_Form_Select_Type = "A"

            Friend_Index_Icon_Button.Enabled = False

        End If
        Friend_Update_Form_Msg_Label.Text = ""


    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Icon_Prog_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Index_Icon_Prog_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Icon_Prog_RadioButton.CheckedChanged

        Dim Icon_PRG_Member As New ListViewItem
        Dim P_Entry As Short
        Dim Icon_Name(101, 2) As String

        If Friend_Index_Icon_Prog_RadioButton.Checked = True Then

            Friend_Index_Icon_ListView.BeginUpdate()
            Friend_Index_Icon_ListView.Items.Clear()

            Friend_Index_Icon_ListView.View = View.SmallIcon
            ' Same pattern, using the program image list; here the count is dtIcon_Prog_Make_Entry
            ' and both the text and the subitem are the entry's File_Name.
            Friend_Index_Icon_ListView.SmallImageList = Friend_Main_Form.Friend_Prog_ImageList


            For dtIcon_Prog_Entry = 1 To dtIcon_Prog_Make_Entry

                Icon_PRG_Member = New ListViewItem()
                Icon_PRG_Member.ImageIndex = dtIcon_Prog_Entry - 1
                Dim Image_Title = dtParg_Icon(dtIcon_Prog_Entry - 1)
                Icon_PRG_Member.Text = Image_Title.File_Name
                Dim Full_Name = dtParg_Icon(dtIcon_Prog_Entry - 1).File_Name
                Icon_PRG_Member.SubItems.Add(Full_Name)
                Friend_Index_Icon_ListView.Items.Add(Icon_PRG_Member)

            Next dtIcon_Prog_Entry
            Friend_Index_Icon_ListView.EndUpdate()

            dtUpdate_Form_Select_Type = "P"

            Friend_Index_Icon_Button.Enabled = False

        End If
        Friend_Update_Form_Msg_Label.Text = ""

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Icon_ListView　Mouse Click
    '****************************************************************************************
    Private Sub Friend_Index_Icon_ListView_MouseClick(sender As Object, e As MouseEventArgs) Handles Friend_Index_Icon_ListView.MouseClick

        ' A click with nothing selected does nothing. The zero-based selected index becomes a
        ' 1-based entry. Example: the third item gives index 2, entry 3, and table element 2. Only
        ' the apply-icon button's image changes here; the record changes when that button is
        ' clicked.
        If Friend_Index_Icon_ListView.SelectedIndices.Count > 0 Then
            dtUpdate_Form_Select_Entry = Friend_Index_Icon_ListView.SelectedIndices(0) + 1

            ' Icon type and entry are set together so the "Icon" pass always applies a matching
            ' pair. A type outside F, I, A and P leaves the apply button disabled.
            dtUpdate_Form_Select_Icon = dtUpdate_Form_Select_Type

            Select Case dtUpdate_Form_Select_Type
                Case Is = "F"
                    Friend_Index_Icon_Button.BackgroundImage = dtIcon_Folder(dtUpdate_Form_Select_Entry - 1).Image
                    Friend_Index_Icon_Button.Enabled = True
                Case Is = "I"
                    Friend_Index_Icon_Button.BackgroundImage = dtImage(dtUpdate_Form_Select_Entry - 1).Image
                    Friend_Index_Icon_Button.Enabled = True
                Case Is = "A"
                    Friend_Index_Icon_Button.BackgroundImage = dtIcon_ABC(dtUpdate_Form_Select_Entry - 1).Image
                    Friend_Index_Icon_Button.Enabled = True
                Case Is = "P"
                    Friend_Index_Icon_Button.BackgroundImage = dtParg_Icon(dtUpdate_Form_Select_Entry - 1).Image
                    Friend_Index_Icon_Button.Enabled = True
            End Select

            Friend_Update_Form_Msg_Label.Text = "＊I アイコンが選択されました。"

        End If


    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Index_Icon_Button　Button Click
    '****************************************************************************************
    Private Sub Friend_Index_Icon_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Icon_Button.Click
        ' The "Icon" pass copies dtUpdate_Form_Select_Icon and Entry into the record and shows the
        ' chosen image on the preview.
        dtUpdate_Form_Updata_Mode = "Icon"

        Call Friend_Mente_Update_Sub_Index_Item_Make()

        Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報のアイコンが変更されました。"

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Lin_Path_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Update_Lin_Path_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Update_Lin_Path_RadioButton.CheckedChanged

        ' The three line-mode handlers each store one Line_Mode letter, P here, and rebuild the
        ' caption. The text edit routine reads Line_Mode from the record passed through
        ' dtIndex_Param.
        If dtUpdate_Form_Mode = "OPEN" Then
            If Friend_Update_Lin_Path_RadioButton.Checked = True Then
                dtIndex_Update.Line_Mode = "P"
                dtUpdate_Form_Updata_Mode = "Size"
                Call Friend_Mente_Update_Sub_Index_Item_Make()

                Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の表示譲歩絵が「バス（ファイル名を含む）」に変更されました。"

            End If
        End If

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Lin_Dir_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Update_Lin_Dir_File_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Update_Lin_Dir_File_RadioButton.CheckedChanged

        ' Stores "D" when the directory-then-file radio is checked once the form is open.
        If dtUpdate_Form_Mode = "OPEN" Then
            If Friend_Update_Lin_Dir_File_RadioButton.Checked = True Then
                dtIndex_Update.Line_Mode = "D"
                dtUpdate_Form_Updata_Mode = "Size"
                Call Friend_Mente_Update_Sub_Index_Item_Make()

                Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の表示譲歩絵が「ディレクトリ」+「ファイル名」に変更されました。"


            End If
        End If

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Lin_Dir_RadioButton　RaioButton Change
    '****************************************************************************************
    Private Sub Friend_Update_Lin_Dir_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Update_Lin_File_Dir_RadioButton.CheckedChanged

        ' Although named for the Dir radio, this handler is attached to the File_Dir radio and
        ' stores "F".
        If dtUpdate_Form_Mode = "OPEN" Then
            If Friend_Update_Lin_File_Dir_RadioButton.Checked = True Then
                dtIndex_Update.Line_Mode = "F"
                dtUpdate_Form_Updata_Mode = "Size"
                Call Friend_Mente_Update_Sub_Index_Item_Make()

                Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の表示譲歩絵が「ファイル名」+「ディレクトリ」に変更されました。"

            End If
        End If

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Before_Button　Button Click
    '****************************************************************************************
    Private Sub Friend_Update_Image_Before_Button_Click(sender As Object, e As EventArgs) Handles Friend_Update_Image_Before_Button.Click


        ' The preview reverts to the app default pair for the entry's ID group, and the record
        ' switches to mode N with both slot numbers set to 0.
        With dtIndex_Update
            Select Case .ID
                Case Is = "F", "W"
                    Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                    Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                Case Is = "C", "L", "U"
                    Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                    Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                Case Is = "D"
                    Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                    Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
            End Select
            ' When the record had per-index colors, the after swatch is enabled again so those
            ' colors, still held in the After values, can be reapplied with one click.
            If .Color_Mode = "S" Then Friend_Update_Image_After_Button.Enabled = True
            .Color_Mode = "N"
            .Color_B_No = 0
            .Color_F_No = 0
        End With

        Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の表示カラーを「アプリ設定カラー」に設定しました。"

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Select_Button　Button Click
    '****************************************************************************************
    Private Sub Friend_Update_Image_Select_Button_Click(sender As Object, e As EventArgs) Handles Friend_Update_Image_Select_Button.Click

        ' Seeds the color dialog's input values from the record's current colors. Mode N uses the
        ' app defaults for its ID group, titled Folder, Shortcut or File. Mode S uses the record's
        ' own dtIndex_Color slots and is titled Private. A slot number of 0 leaves that side's
        ' name and ARGB inputs as they were.
        With dtIndex_Update
            Select Case .Color_Mode
                Case Is = "N"
                    Select Case .ID
                        Case Is = "F", "W"
                            dtColor_Form_Color_Title = "Folder_Color"

                            dtColor_Form_Input_Back_Color_No = dtOption_Color_Index_Folder_Back_No
                            dtColor_Form_Input_Back_Color_Name = dtOption_Color_Index_Folder_Back_Name
                            dtColor_Form_Input_Back_Color = dtOption_Color_Index_Folder_Back
                            dtColor_Form_Input_Back_Color_R = dtOption_Color_Index_Folder_Back_R
                            dtColor_Form_Input_Back_Color_G = dtOption_Color_Index_Folder_Back_G
                            dtColor_Form_Input_Back_Color_B = dtOption_Color_Index_Folder_Back_B
                            dtColor_Form_Input_Back_Color_A = dtOption_Color_Index_Folder_Back_A

                            dtColor_Form_Input_Font_Color_No = dtOption_Color_Index_Folder_Font_No
                            dtColor_Form_Input_Font_Color_Name = dtOption_Color_Index_Folder_Font_Name
                            dtColor_Form_Input_Font_Color = dtOption_Color_Index_Folder_Font
                            dtColor_Form_Input_Font_Color_R = dtOption_Color_Index_Folder_Font_R
                            dtColor_Form_Input_Font_Color_G = dtOption_Color_Index_Folder_Font_G
                            dtColor_Form_Input_Font_Color_B = dtOption_Color_Index_Folder_Font_B
                            dtColor_Form_Input_Font_Color_A = dtOption_Color_Index_Folder_Font_A

                        Case Is = "C", "L", "U"
                            dtColor_Form_Color_Title = "Shortcut_Color"

                            dtColor_Form_Input_Back_Color_No = dtOption_Color_Shcat_Button_No
                            dtColor_Form_Input_Back_Color_Name = dtOption_Color_Shcat_Button_Name
                            dtColor_Form_Input_Back_Color = dtOption_Color_Shcat_Button
                            dtColor_Form_Input_Back_Color_R = dtOption_Color_Shcat_Button_R
                            dtColor_Form_Input_Back_Color_G = dtOption_Color_Shcat_Button_G
                            dtColor_Form_Input_Back_Color_B = dtOption_Color_Shcat_Button_B
                            dtColor_Form_Input_Back_Color_A = dtOption_Color_Shcat_Button_A

                            dtColor_Form_Input_Font_Color_No = dtOption_Color_Shcat_Button_Font_No
                            dtColor_Form_Input_Font_Color_Name = dtOption_Color_Shcat_Button_Font_Name
                            dtColor_Form_Input_Font_Color = dtOption_Color_Shcat_Button_Font
                            dtColor_Form_Input_Font_Color_R = dtOption_Color_Shcat_Button_Font_R
                            dtColor_Form_Input_Font_Color_G = dtOption_Color_Shcat_Button_Font_G
                            dtColor_Form_Input_Font_Color_B = dtOption_Color_Shcat_Button_Font_B
                            dtColor_Form_Input_Font_Color_A = dtOption_Color_Shcat_Button_Font_A

                        Case Is = "D"
                            dtColor_Form_Color_Title = "File_Color"

                            dtColor_Form_Input_Back_Color_No = dtOption_Color_Index_File_Back_No
                            dtColor_Form_Input_Back_Color_Name = dtOption_Color_Index_File_Back_Name
                            dtColor_Form_Input_Back_Color = dtOption_Color_Index_File_Back
                            dtColor_Form_Input_Back_Color_R = dtOption_Color_Index_File_Back_R
                            dtColor_Form_Input_Back_Color_G = dtOption_Color_Index_File_Back_G
                            dtColor_Form_Input_Back_Color_B = dtOption_Color_Index_File_Back_B
                            dtColor_Form_Input_Back_Color_A = dtOption_Color_Index_File_Back_A

                            dtColor_Form_Input_Font_Color_No = dtOption_Color_Index_File_Font_No
                            dtColor_Form_Input_Font_Color_Name = dtOption_Color_Index_File_Font_Name
                            dtColor_Form_Input_Font_Color = dtOption_Color_Index_File_Font
                            dtColor_Form_Input_Font_Color_R = dtOption_Color_Index_File_Font_R
                            dtColor_Form_Input_Font_Color_G = dtOption_Color_Index_File_Font_G
                            dtColor_Form_Input_Font_Color_B = dtOption_Color_Index_File_Font_B
                            dtColor_Form_Input_Font_Color_A = dtOption_Color_Index_File_Font_A
                    End Select
                Case Is = "S"
                    dtColor_Form_Color_Title = "Private_Color"
                    dtColor_Form_Input_Back_Color_No = .Color_B_No
                    If .Color_B_No > 0 Then
                        dtIndex_Color_Entry = .Color_B_No
                        dtColor_Form_Input_Back_Color_Name = dtIndex_Color(dtIndex_Color_Entry - 1).Color_Name
                        dtColor_Form_Input_Back_Color_R = dtIndex_Color(dtIndex_Color_Entry - 1).Color_R_No
                        dtColor_Form_Input_Back_Color_G = dtIndex_Color(dtIndex_Color_Entry - 1).Color_G_No
                        dtColor_Form_Input_Back_Color_B = dtIndex_Color(dtIndex_Color_Entry - 1).Color_B_No
                        dtColor_Form_Input_Back_Color_A = dtIndex_Color(dtIndex_Color_Entry - 1).Color_A_No
                        dtColor_Form_Input_Back_Color = Color.FromArgb(dtColor_Form_Input_Back_Color_A, dtColor_Form_Input_Back_Color_R, dtColor_Form_Input_Back_Color_G, dtColor_Form_Input_Back_Color_B)
                    End If
                    dtColor_Form_Input_Font_Color_No = .Color_F_No
                    If .Color_F_No > 0 Then
                        dtIndex_Color_Entry = .Color_F_No
                        dtColor_Form_Input_Font_Color_Name = dtIndex_Color(dtIndex_Color_Entry - 1).Color_Name
                        dtColor_Form_Input_Font_Color_R = dtIndex_Color(dtIndex_Color_Entry - 1).Color_R_No
                        dtColor_Form_Input_Font_Color_G = dtIndex_Color(dtIndex_Color_Entry - 1).Color_G_No
                        dtColor_Form_Input_Font_Color_B = dtIndex_Color(dtIndex_Color_Entry - 1).Color_B_No
                        dtColor_Form_Input_Font_Color_A = dtIndex_Color(dtIndex_Color_Entry - 1).Color_A_No
                        dtColor_Form_Input_Font_Color = Color.FromArgb(dtColor_Form_Input_Font_Color_A, dtColor_Form_Input_Font_Color_R, dtColor_Form_Input_Font_Color_G, dtColor_Form_Input_Font_Color_B)
                    End If
            End Select
        End With

        ' The dialog is placed relative to this form's bottom-right corner. Example: Top 200 and
        ' Height 600 give 466; Left 300 and Width 500 give 700.
        dtColor_Form_Top = Me.Top + Me.Height - 334
        dtColor_Form_Left = Me.Left + Me.Width - 100
        ' ShowDialog blocks until the color dialog closes. Disposing the default instance
        ' afterwards means the next access creates a new one, so no state from this use carries
        ' over.
        Friend_Option_Color_Sub_Form.ShowDialog()
        Friend_Option_Color_Sub_Form.Dispose()

        ' A return of 0 copies the dialog's output into the After values and the swatch and
        ' enables it. The record and preview stay unchanged until the swatch is clicked. Any other
        ' return leaves everything as it was.
        If dtColor_Form_Return = 0 Then
            dtUpdate_Form_After_Back_Color_No = dtColor_Form_Output_Back_Color_No
            dtUpdate_Form_After_Back_Color_Name = dtColor_Form_Output_Back_Color_Name
            dtUpdate_Form_After_Back_Color = dtColor_Form_Output_Back_Color
            dtUpdate_Form_After_Back_Color_R = dtColor_Form_Output_Back_Color_R
            dtUpdate_Form_After_Back_Color_G = dtColor_Form_Output_Back_Color_G
            dtUpdate_Form_After_Back_Color_B = dtColor_Form_Output_Back_Color_B
            dtUpdate_Form_After_Back_Color_A = dtColor_Form_Output_Back_Color_A

            dtUpdate_Form_After_Font_Color_No = dtColor_Form_Output_Font_Color_No
            dtUpdate_Form_After_Font_Color_Name = dtColor_Form_Output_Font_Color_Name
            dtUpdate_Form_After_Font_Color = dtColor_Form_Output_Font_Color
            dtUpdate_Form_After_Font_Color_R = dtColor_Form_Output_Font_Color_R
            dtUpdate_Form_After_Font_Color_G = dtColor_Form_Output_Font_Color_G
            dtUpdate_Form_After_Font_Color_B = dtColor_Form_Output_Font_Color_B
            dtUpdate_Form_After_Font_Color_A = dtColor_Form_Output_Font_Color_A

            Friend_Update_Image_After_Button.BackColor = dtColor_Form_Output_Back_Color

            Friend_Update_Image_After_Button.ForeColor = dtColor_Form_Output_Font_Color

            Friend_Update_Image_After_Button.Enabled = True
        End If

        Friend_Update_Form_Msg_Label.Text = ""


    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_After_Button　Button Click
    '****************************************************************************************
    Private Sub Friend_Update_Image_After_Button_Click(sender As Object, e As EventArgs) Handles Friend_Update_Image_After_Button.Click

        ' Each nonzero pending color number claims one new slot at the end of dtIndex_Color.
        ' Example: with 9 of 10 slots used and both colors pending, 11 exceeds 10, so nothing is
        ' stored. With 8 used, the back color takes slot 9 and the font color slot 10, and the
        ' record gets those numbers.
        If Friend_Update_Image_After_Button.Enabled = True Then
            If dtIndex_Color_Use_Entry < dtIndex_Color_Max_Entry And
               dtIndex_Color_Use_Entry + If(dtUpdate_Form_After_Back_Color_No > 0, 1, 0) + If(dtUpdate_Form_After_Font_Color_No > 0, 1, 0) <= dtIndex_Color_Max_Entry Then
                If dtUpdate_Form_After_Back_Color_No > 0 Then
                    dtIndex_Color_Use_Entry = dtIndex_Color_Use_Entry + 1
                    With dtIndex_Update
                        .Color_B_No = dtIndex_Color_Use_Entry
                    End With
                    ' Slot number n lives at array index n - 1 and stores its own number, name and
                    ' ARGB parts, the same layout that Button_Item_Make reads back.
                    With dtIndex_Color(dtIndex_Color_Use_Entry - 1)
                        .Color_No = dtIndex_Color_Use_Entry
                        .Color_Name = dtUpdate_Form_After_Back_Color_Name
                        .Color_R_No = dtUpdate_Form_After_Back_Color_R
                        .Color_G_No = dtUpdate_Form_After_Back_Color_G
                        .Color_B_No = dtUpdate_Form_After_Back_Color_B
                        .Color_A_No = dtUpdate_Form_After_Back_Color_A
                    End With
                    Friend_Index_Button.BackColor = dtUpdate_Form_After_Back_Color
                End If
                If dtUpdate_Form_After_Font_Color_No > 0 Then
                    dtIndex_Color_Use_Entry = dtIndex_Color_Use_Entry + 1
                    With dtIndex_Update
                        .Color_F_No = dtIndex_Color_Use_Entry
                    End With
                    With dtIndex_Color(dtIndex_Color_Use_Entry - 1)
                        .Color_No = dtIndex_Color_Use_Entry
                        .Color_Name = dtUpdate_Form_After_Font_Color_Name
                        .Color_R_No = dtUpdate_Form_After_Font_Color_R
                        .Color_G_No = dtUpdate_Form_After_Font_Color_G
                        .Color_B_No = dtUpdate_Form_After_Font_Color_B
                        .Color_A_No = dtUpdate_Form_After_Font_Color_A
                    End With
                    Friend_Index_Button.ForeColor = dtUpdate_Form_After_Font_Color
                End If
                dtIndex_Update.Color_Mode = "S"
                ' The swatch is disabled after a commit so a second click cannot append the same
                ' colors to new slots again.
                Friend_Update_Image_After_Button.Enabled = False
                Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報の表示カラーを「個別設定カラー」に設定しました。"

            End If
        End If
        ' The usage title is refreshed whether or not anything was stored.
        Friend_Update_GroupBox_Color.Text = "＜背景色、フォント職の編集＞ 使用中インデッス個別カラー" & dtIndex_Color_Use_Entry & " / " & dtIndex_Color_Max_Entry

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Comment_CheckBox　CheckBox Change
    '****************************************************************************************
    Private Sub Friend_Update_Image_Comment_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Update_Image_Comment_CheckBox.CheckedChanged

        ' Both branches reload the record's Name into the text box, so unchecking discards typed
        ' text that was never applied. The resulting TextChanged also rebuilds the preview.
        If Friend_Update_Image_Comment_CheckBox.Checked = True Then
            Friend_Update_Image_Comment_TextBox.Enabled = True
            Friend_Update_Image_Comment_TextBox.Text = dtIndex_Update.Name
            Friend_Update_Image_Comment_Button.Enabled = True
        Else
            Friend_Update_Image_Comment_TextBox.Text = dtIndex_Update.Name
            Friend_Update_Image_Comment_TextBox.Enabled = False
            Friend_Update_Image_Comment_Button.Enabled = False
        End If
        Friend_Update_Form_Msg_Label.Text = ""

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Comment_Button　Button Click
    '****************************************************************************************
    Private Sub Friend_Update_Image_Comment_Button_Click(sender As Object, e As EventArgs) Handles Friend_Update_Image_Comment_Button.Click

        ' The typed text becomes the record's Name. The label shows its Shift-JIS byte count, so a
        ' full-width character counts 2. Example: "ABあ" gives 4.
        dtIndex_Update.Name = Friend_Update_Image_Comment_TextBox.Text
        Friend_Update_Form_Comm_Label.Text = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtIndex_Update.Name) & " 文字"

        dtUpdate_Form_Updata_Mode = "Size"

        Call Friend_Mente_Update_Sub_Index_Item_Make()

        Friend_Update_Form_Msg_Label.Text = "＊I インデックス情報のコメントを「入力されたコメント」に設定しました。"

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Comment_TextBox　TextBox Change
    '****************************************************************************************
    Private Sub Friend_Update_Image_Comment_TextBox_TextChanged(sender As Object, e As EventArgs) Handles Friend_Update_Image_Comment_TextBox.TextChanged

        ' キーボード入力によってコメントの文字幅が変更された場合の処理
        Friend_Update_Form_Comm_Label.Text = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(Friend_Update_Image_Comment_TextBox.Text) & " 文字"

        ' Typing updates only the byte count label. The record's Name is unchanged until the
        ' comment button is pressed, so this rebuild still shows the stored comment.
        dtUpdate_Form_Updata_Mode = "Size"
        Call Friend_Mente_Update_Sub_Index_Item_Make()

    End Sub

    '****************************************************************************************
    '   Form_Option / Friend_Mente_Comment_CheckBox　CheckedChanged
    '****************************************************************************************
    Private Sub Friend_Mente_Comment_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Mente_Comment_CheckBox.CheckedChanged

        ' Stores Y or N in Comment_Line and rebuilds the caption. There is no mode check, so this
        ' also runs when the load code sets the box.
        Select Case Friend_Mente_Comment_CheckBox.Checked
            Case Is = True
                dtIndex_Update.Comment_Line = "Y"

            Case Is = False
                dtIndex_Update.Comment_Line = "N"

        End Select

        dtUpdate_Form_Updata_Mode = "Size"
        Call Friend_Mente_Update_Sub_Index_Item_Make()

    End Sub

    '****************************************************************************************
    '   Form_Option / Friend_Mente_Fuka_CheckBox　CheckedChanged
    '****************************************************************************************
    Private Sub Friend_Mente_Fuka_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Mente_Fuka_CheckBox.CheckedChanged

        ' Stores Y or N in Fuka_Line. For M this line takes priority over the comment line in the
        ' caption.
        Select Case Friend_Mente_Fuka_CheckBox.Checked
            Case Is = True
                dtIndex_Update.Fuka_Line = "Y"
            Case Is = False
                dtIndex_Update.Fuka_Line = "N"
        End Select

        dtUpdate_Form_Updata_Mode = "Size"
        Call Friend_Mente_Update_Sub_Index_Item_Make()

    End Sub

    '***************************************************************************************************************************************************************************************************
    '   Form_Master / Friend_Tool_Messages End
    '***************************************************************************************************************************************************************************************************

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Form_Move_Botton_Mouse_on
    '****************************************************************************************
    Private Sub Friend_Update_Form_移動_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Form_移動_Button.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' Every hover handler follows the same steps. Disabling and then re-enabling the timer
        ' restarts its countdown, so only the control hovered last shows a tooltip. The stored
        ' name must match a Case label in the tick handler exactly, or nothing is shown.
        dtTool_Mouse_Select = "Friend_Update_Form_移動_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Form_リセット_Button_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Form_リセット_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Form_リセット_Button.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the Reset button; the tick handler places its tooltip below that button.
        dtTool_Mouse_Select = "Friend_Update_Form_リセット_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Form_反映_Button_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Form_反映_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Form_反映_Button.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the Apply button, looked up by the same exact-string match.
        dtTool_Mouse_Select = "Friend_Update_Form_反映_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Form_キャンセル_Button_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Form_キャンセル_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Form_キャンセル_Button.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the Cancel button.
        dtTool_Mouse_Select = "Friend_Update_Form_キャンセル_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Updata_GroupBox_Image_MouseHover
    '****************************************************************************************
    Private Sub Friend_Updata_GroupBox_Image_MouseHover(sender As Object, e As EventArgs) Handles Friend_Updata_GroupBox_Image.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' Group box keys place their tooltip just above and to the right of the box's top-left
        ' corner.
        dtTool_Mouse_Select = "Friend_Updata_GroupBox_Image_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_GroupBox_Index_Size_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_GroupBox_Index_Size_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_GroupBox_Index_Size.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the size group box.
        dtTool_Mouse_Select = "Friend_Update_GroupBox_Index_Size_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_GroupBox_Index_Icon_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_GroupBox_Index_Icon_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_GroupBox_Index_Icon.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************


        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the icon group box, whose tooltip has two lines.
        dtTool_Mouse_Select = "Friend_Update_GroupBox_Index_Icon_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_GroupBox_Data_Image_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_GroupBox_Data_Image_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_GroupBox_Data_Image.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the display image group box.
        dtTool_Mouse_Select = "Friend_Update_GroupBox_Data_Image_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_GroupBox_Color_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_GroupBox_Color_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_GroupBox_Color.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the color group box.
        dtTool_Mouse_Select = "Friend_Update_GroupBox_Color_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Before_Button_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Image_Before_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Image_Before_Button.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' Swatch and select-button keys are placed below controls inside the color group box.
        dtTool_Mouse_Select = "Friend_Update_Image_Before_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_After_Button_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Image_After_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Image_After_Button.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the after swatch.
        dtTool_Mouse_Select = "Friend_Update_Image_After_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Select_Button_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Image_Select_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Image_Select_Button.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the color select button.
        dtTool_Mouse_Select = "Friend_Update_Image_Select_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_GroupBox_Comment_Update_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_GroupBox_Comment_Update_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_GroupBox_Comment_Update.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************


        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the comment group box.
        dtTool_Mouse_Select = "Friend_Update_GroupBox_Comment_Update_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Comment_CheckBox_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Image_Comment_CheckBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Image_Comment_CheckBox.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' Comment checkbox, text box and button keys are placed below controls inside the comment
        ' group box.
        dtTool_Mouse_Select = "Friend_Update_Image_Comment_CheckBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Comment_TextBox_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Image_Comment_TextBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Image_Comment_TextBox.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the comment text box.
        dtTool_Mouse_Select = "Friend_Update_Image_Comment_TextBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Friend_Mente_Update_Form / Friend_Update_Image_Comment_Button_MouseHover
    '****************************************************************************************
    Private Sub Friend_Update_Image_Comment_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Update_Image_Comment_Button.MouseHover

        '********************************************************
        '   タイマーの起動
        '********************************************************

        Friend_Tool_Msg_Timer.Enabled = False
        ' The key for the comment button.
        dtTool_Mouse_Select = "Friend_Update_Image_Comment_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    '****************************************************************************************
    '   Form_Indexform / Friend_Message_Timer_Tick
    '****************************************************************************************
    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick

        ' The timer is one-shot: it is stopped first. The cursor is then sampled three times 300
        ' ms apart on the UI thread, so the form does not respond for about 0.6 seconds, and a
        ' tooltip appears only if the cursor has not moved at all.
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        Thread.Sleep(300)
        If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then
            Thread.Sleep(300)
            If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then
                ' Tooltip coordinates start at the form's top-left in screen coordinates; each
                ' case adds the hovered control's offsets.
                dtTool_Msg_Top = Me.Top
                dtTool_Msg_Left = Me.Left
                Select Case dtTool_Mouse_Select
                    Case "Friend_Update_Form_移動_Button_MouseHover"
                        ' Places the tooltip just below the button. Example: form top 100, button
                        ' top 10 and height 30 give 140, and left is shifted 20 pixels in.
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Form_移動_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Form_移動_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Form_移動_Button.Left + 20
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[クックして移動するとフォームが移動します。]"
                        ' The tooltip form reads the dtTool_Msg position, width and text just
                        ' assigned, so all four must be set before this call.
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Form_リセット_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Form_リセット_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Form_リセット_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Form_リセット_Button.Left + 20
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[インデックス編集を初期状態に戻します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Form_反映_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Form_反映_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Form_反映_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Form_反映_Button.Left + 20
                        dtTool_Msg_Width = 410
                        dtTool_Msg = "*[インデックス編集情報を反映して編集メニューを閉じます。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Form_キャンセル_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Form_キャンセル_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Form_キャンセル_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Form_キャンセル_Button.Left + 20
                        dtTool_Msg_Width = 400
                        dtTool_Msg = "*[インデックス編集情報を破棄してメニューを閉じます。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Updata_GroupBox_Image_MouseHover"
                        ' For a group box the tooltip is placed 10 pixels above its top and 100
                        ' pixels in from its left edge.
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Updata_GroupBox_Image.Top - 10
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Updata_GroupBox_Image.Left + 100
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[メンテナンス中のインデックスを表示します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_GroupBox_Index_Size_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Index_Size.Top - 10
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Index_Size.Left + 100
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[インデックスの縦、横のサイズを編集します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_GroupBox_Index_Icon_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Index_Icon.Top - 10
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Index_Icon.Left + 100
                        dtTool_Msg_Width = 300
                        ' vbCrLf splits the tooltip into two lines, with the second line giving
                        ' the click hint for the icon list.
                        dtTool_Msg = "*[インデックスのアイコンを編集します。]" & vbCrLf &
                                     " (表示されたアイコンをクリックして反映します。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_GroupBox_Data_Image_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Data_Image.Top - 10
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Data_Image.Left + 100
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[インデックスの表示イメージを編集します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_GroupBox_Color_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Color.Top - 10
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Color.Left + 100
                        dtTool_Msg_Width = 400
                        dtTool_Msg = "*[インデックスの背景とフォントのカラーを編集します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Image_Before_Button_MouseHover"
                        ' Child controls report positions relative to their group box, so the
                        ' box's offset is added before the control's own top and height.
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Color.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Before_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Before_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Color.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Image_Before_Button.Left + 32
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[編集前の背景とフォントのカラーに戻します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Image_After_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Color.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Before_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Before_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Color.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Image_Before_Button.Left + 32
                        dtTool_Msg_Width = 400
                        dtTool_Msg = "*[編集後の背景とフォントのカラーを表示します。]" & vbCrLf &
                                     " [クリックで編集後の背景とフォントのカラーがインデックスに反映されます。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Image_Select_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Color.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Select_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Select_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Color.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Image_Select_Button.Left + 32
                        dtTool_Msg_Width = 350
                        dtTool_Msg = "*[インデックスの背景とフォントのカラーを個別編集します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_GroupBox_Comment_Update_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Comment_Update.Top - 10
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Comment_Update.Left + 100
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[インデックス情報に付与するコメントを編集します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Image_Comment_CheckBox_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Comment_Update.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Comment_CheckBox.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Comment_CheckBox.Height
                        ' For the comment checkbox, the left offset adds the box's left plus 100
                        ' and then the control's left plus 32.
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Comment_Update.Left + 100
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Image_Comment_CheckBox.Left + 32
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[チェックすると付与コメントの編集ができます。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Image_Comment_TextBox_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Comment_Update.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Comment_TextBox.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Comment_TextBox.Height + 2
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_GroupBox_Comment_Update.Left + 100
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Image_Comment_TextBox.Left + 32
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[付与コメントを入力します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Update_Image_Comment_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_GroupBox_Comment_Update.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Comment_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Friend_Update_Image_Comment_Button.Height
                        ' The comment button's left offset adds only the button's own left plus
                        ' 32.
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Update_Image_Comment_Button.Left + 32
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[編集したコメントをインデックスに反映します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                End Select
            End If
        End If
    End Sub

End Class
