''' <summary>
''' Runs a top-most dialog for editing two colors of one target, a background color and a font color
''' (the font color only when the title is not "フォーム"), through the dtColor_Form_* variables. Load
''' copies the incoming Input colors into Output copies and shows them on a preview button, four
''' labels and four ARGB track bars. The two radio buttons set dtColor_Form_Select_Mode to 0 for
''' background or 1 for font, and every later list pick or slider move edits only that mode's Output
''' set, rewriting its number and name as well. Closing returns 1 in dtColor_Form_Return and
''' confirming returns 0; both leave the Output variables as they were last edited.
''' </summary>
Public Class Friend_Option_Color_Sub_Form

    ''' <summary>
    ''' Screen position of the form's top-left corner, taken at the end of Load after Top and Left
    ''' have been applied from dtColor_Form_Top and dtColor_Form_Left.
    ''' </summary>
    Dim ptPonit_Start As Point
    ''' <summary>
    ''' Screen point built at the end of Load from the form origin plus the group box and background
    ''' radio button offsets, moved a further 10 right and 5 down.
    ''' </summary>
    Dim ptPonit_Mouse As Point
    Dim ptPonit_Top As Integer
    Dim ptPonit_Left As Integer


    ''' <summary>
    ''' Sets up the dialog in a fixed order: theme colors, the mode and list state, the color list,
    ''' the Input-to-Output copy, the preview, labels and sliders, then tab order and position. The
    ''' status stays INIT for the whole setup and becomes OPEN at the end.
    ''' </summary>
    Private Sub Friend_Color_Control_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '----- 初期処理 -----
        dtColor_Form_Status = "INIT"

        '----- Form Load処理 -----
        '----- フォーム とボタンやラベルの色設定と処理 -----
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font
        ' The close, confirm and reset buttons, the color list and both step buttons all take the
        ' same menu-button background and font pair.
        Friend_Menu_閉じる_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_閉じる_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Color_確定_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_確定_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Color_リセット_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_リセット_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Color_Control_Color_ComboBox.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Control_Color_ComboBox.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Color_Down_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Down_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Color_Up_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Color_Up_Button.ForeColor = dtOption_Color_Menu_Button_Font

        ' The four text boxes take the form's own background color instead of the button pair used
        ' above.
        Friend_Color_Red_TextBox.BackColor = dtOption_Color_Form_Color
        Friend_Color_Green_TextBox.BackColor = dtOption_Color_Form_Color
        Friend_Color_Blue_TextBox.BackColor = dtOption_Color_Form_Color
        ' Only BackColor is set on the text boxes; their ForeColor is left as it is.
        Friend_Color_Alfor_TextBox.BackColor = dtOption_Color_Form_Color

        '-- 最前面表示
        Me.TopMost = True

        '-- リターンコード
        dtColor_Form_Return = 1

        '\\ 画面全体 Form Load
        '-- SELECT_MODE変数をイニシャル
        dtColor_Form_Select_Mode = 0

        '\\ 背景色 イニシャル処理
        '-- 背景色RadioButtonをチェック　背景色
        Friend_Color_Control_Back_RadioButton.Checked = True

        '\\ カラーリスト用カラー操作 イニシャル処理
        '---- CheckBoxカラーリストから色選択 OFF
        Friend_Color_Control_Select_CheckBox.Checked = False
        ' The list and both step buttons start disabled; only ticking the list check box turns
        ' them on, through its CheckedChanged handler.
        Friend_Color_Control_Color_ComboBox.Enabled = False
        Friend_Color_Up_Button.Enabled = False
        Friend_Color_Down_Button.Enabled = False
        Friend_Color_Up_Button.Enabled = False
        '-- カラーリスト用カラーリストエントリ
        '<<<共通>>> 色テーブル = ColorTable
        '-- SELECT_COMBOBOX変数をイニシャル
        dtColor_Form_Select_ComboBox = 0
        '-- カラーリスト用カラーリスト 共通 色テーブル＜ColorTable＞をカラーリスト用カラーリストに設定
        For dtColor_Entry = 1 To dtColor_Master_Entry
            '-- カラーリスト用カラーリスト 共通 色テーブル＜ColorTable＞をカラーリスト用カラーリストに設定
            Friend_Color_Control_Color_ComboBox.Items.Add(dtColor_Name(dtColor_Entry - 1))
        Next dtColor_Entry
        '-- カラーリスト用カラーリスト 先頭エントリを選択
        Friend_Color_Control_Color_ComboBox.SelectedIndex = 0
        '-- 保持変数にフォームカラー読込
        dtColor_Form_Input_Back_Color_R = dtColor_Form_Input_Back_Color.R
        ' The incoming colors are split into separate R, G, B and A values because the sliders and
        ' the scroll handlers work one channel at a time. Just above, the loop adds names 0 to
        ' dtColor_Master_Entry - 1, and selecting index 0 needs at least one entry or the ComboBox
        ' throws ArgumentOutOfRangeException.
        dtColor_Form_Input_Back_Color_G = dtColor_Form_Input_Back_Color.G
        dtColor_Form_Input_Back_Color_B = dtColor_Form_Input_Back_Color.B
        dtColor_Form_Input_Back_Color_A = dtColor_Form_Input_Back_Color.A
        '-- 保持変数にフォントカラー読込
        dtColor_Form_Input_Font_Color_R = dtColor_Form_Input_Font_Color.R
        ' The font color is split the same way even for the "フォーム" title, whose font radio button
        ' is disabled below, so the font Output set still holds the caller's font color.
        dtColor_Form_Input_Font_Color_G = dtColor_Form_Input_Font_Color.G
        dtColor_Form_Input_Font_Color_B = dtColor_Form_Input_Font_Color.B
        dtColor_Form_Input_Font_Color_A = dtColor_Form_Input_Font_Color.A
        ' The order here matters: selecting the list's first entry just above raises
        ' SelectedIndexChanged in background mode, which writes entry 0 into the Output background
        ' set and sets the background status to 1. This Input-to-Output copy and the status resets
        ' below undo that, so the dialog opens showing the caller's colors.
        dtColor_Form_Output_Back_Color_No = dtColor_Form_Input_Back_Color_No
        dtColor_Form_Output_Back_Color_Name = dtColor_Form_Input_Back_Color_Name
        dtColor_Form_Output_Back_Color = dtColor_Form_Input_Back_Color
        dtColor_Form_Output_Back_Color_R = dtColor_Form_Input_Back_Color_R
        dtColor_Form_Output_Back_Color_G = dtColor_Form_Input_Back_Color_G
        dtColor_Form_Output_Back_Color_B = dtColor_Form_Input_Back_Color_B
        dtColor_Form_Output_Back_Color_A = dtColor_Form_Input_Back_Color_A
        ' The font number and name are copied along with the color so that confirming without any
        ' edit returns the Input font values unchanged.
        dtColor_Form_Output_Font_Color_No = dtColor_Form_Input_Font_Color_No
        dtColor_Form_Output_Font_Color_Name = dtColor_Form_Input_Font_Color_Name
        dtColor_Form_Output_Font_Color = dtColor_Form_Input_Font_Color
        dtColor_Form_Output_Font_Color_R = dtColor_Form_Input_Font_Color_R
        dtColor_Form_Output_Font_Color_G = dtColor_Form_Input_Font_Color_G
        dtColor_Form_Output_Font_Color_B = dtColor_Form_Input_Font_Color_B
        dtColor_Form_Output_Font_Color_A = dtColor_Form_Input_Font_Color_A
        '-- <<<一時変数>>>に保持する選択背景色ステータス 選択なし
        dtColor_Form_Select_Back_Color_Status = 0
        '-- <<<一時変数>>>に保持する選択フォント色ステータス 選択なし
        dtColor_Form_Select_Font_Color_Status = 0

        '-- ＜カラーイメージ＞背景色とフォント色に出力値セット
        Friend_Color_Control_Button.BackColor = dtColor_Form_Output_Back_Color
        ' The preview button shows both Output colors together, the background as BackColor and
        ' the font as ForeColor; every handler that changes an Output color repaints it here.
        Friend_Color_Control_Button.ForeColor = dtColor_Form_Output_Font_Color
        '-- ＜カラーイメージ＞背景色のRGB値と透明度をセット (LABEL)
        Friend_Color_R_Label.Text = dtColor_Form_Output_Back_Color_R
        Friend_Color_G_Label.Text = dtColor_Form_Output_Back_Color_G
        Friend_Color_B_Label.Text = dtColor_Form_Output_Back_Color_B
        Friend_Color_A_Label.Text = dtColor_Form_Output_Back_Color_A
        '-- ＜カラーイメージ＞背景色のRGB値と透明度をセット (trackBAR)
        Friend_Color_R_TrackBar.Value = dtColor_Form_Output_Back_Color_R
        Friend_Color_G_TrackBar.Value = dtColor_Form_Output_Back_Color_G
        Friend_Color_B_TrackBar.Value = dtColor_Form_Output_Back_Color_B
        Friend_Color_A_TrackBar.Value = dtColor_Form_Output_Back_Color_A
        '-- ＜カラーイメージ＞背景色のタイトル名をセット
        Friend_Color_Control_Label.Text = dtColor_Form_Color_Title & "の背景色モード"
        ' The preview text is the title until a list pick replaces it with the chosen color name.
        Friend_Color_Control_Button.Text = dtColor_Form_Color_Title
        '-- ＜カラーリストカラー色＞背景色名をセット(label)
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name
        '-- ＜カラーリストカラー色＞フォント色名をセット(label)
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name
        ' Only the exact title "フォーム" disables the font radio button, so for that target only the
        ' background can be edited; any other title enables both modes.
        Select Case dtColor_Form_Color_Title
            Case "フォーム"       '　"フォーム" の場合
                Friend_Color_Control_Font_RadioButton.Enabled = False       'フォント色操作　否
            Case Else　           '　フォーム以外の場合
                Friend_Color_Control_Font_RadioButton.Enabled = True        'フォント色操作　可能
        End Select

        ' Tab order is fixed from 100 upward: title, confirm, close, the two mode radio buttons,
        ' list check box, list, Down, Up, the R, G, B and A sliders, then reset.
        Friend_Color_Title_Label.TabIndex = 100                     'フォームタイトル    タブインデックス
        Friend_Color_確定_Button.TabIndex = 101                     'OKボタン          タブインデックス
        Friend_Menu_閉じる_Button.TabIndex = 102                     'キャンセルボタン    タブインデックス
        Friend_Color_Control_Back_RadioButton.TabIndex = 103         '背景色ラジオボタン  タブインデックス
        Friend_Color_Control_Font_RadioButton.TabIndex = 104         'フォント色ラジオボタン タブインデックス
        ' The preview button has no handler in this class and is left out of the tab order.
        Friend_Color_Control_Button.TabStop = False                 'カラーイメージボタン初期値
        Friend_Color_Control_Select_CheckBox.TabIndex = 105          'リスト選択チェックボタン  タブインデックス
        Friend_Color_Control_Color_ComboBox.TabIndex = 106           'リストコンボボタン  タブインデックス
        Friend_Color_Down_Button.TabIndex = 107                      'ダウンボタン  タブインデックス
        Friend_Color_Up_Button.TabIndex = 108                        'アップボタン  タブインデックス
        Friend_Color_R_TrackBar.TabIndex = 109                       '赤色スライダ  タブインデックス
        Friend_Color_G_TrackBar.TabIndex = 110                       '緑色スライダ  タブインデックス
        Friend_Color_B_TrackBar.TabIndex = 111                       '青色スライダ  タブインデックス
        Friend_Color_A_TrackBar.TabIndex = 112                       '透明度色スライダ  タブインデックス
        Friend_Color_リセット_Button.TabIndex = 113                 'リセットボタン  タブインデックス

        ' The status becomes OPEN before the form moves to the stored Top and Left position.
        dtColor_Form_Status = "OPEN"
        Me.Top = dtColor_Form_Top
        Me.Left = dtColor_Form_Left

        ''ポイントの初期化
        ptPonit_Start = New Point(Me.Left, Me.Top)
        ' Example: with the form at Left 100, Top 200, the group box at (12, 30) and the radio
        ' button at (8, 20) inside it, the point is (100+12+8+10, 200+30+20+5) = (130, 255).
        ptPonit_Mouse = New Point(ptPonit_Start.X + Friend_Color_GroupBox.Left + Friend_Color_Control_Back_RadioButton.Left + 10,
            ptPonit_Start.Y + Friend_Color_GroupBox.Top + Friend_Color_Control_Back_RadioButton.Top + 5)

    End Sub

    ''' <summary>
    ''' Close button click; the logic is in Friend_Menu_閉じる_Button_Proc.
    ''' </summary>
    Private Sub Friend_Menu_閉じる_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_閉じる_Button.Click
        Call Friend_Menu_閉じる_Button_Proc()
    End Sub

    ''' <summary>
    ''' Ends the dialog with return code 1. The Output variables are not rolled back here, so this
    ''' path differs from confirm only in the return code.
    ''' </summary>
    Private Sub Friend_Menu_閉じる_Button_Proc()
        '-- リターンコード
        dtColor_Form_Return = 1

        '\\ SUBFORM 終了処理
        '-- 画面の終了
        Me.Close()
        ' Dispose follows Close, so the return code has to be written before these two calls; no
        ' form member may be touched after them.
        Me.Dispose()
        '-- 画面の終了 完了

    End Sub

    ''' <summary>
    ''' Confirm button click; the logic is in Friend_Color_確定_Button_Proc.
    ''' </summary>
    Private Sub Friend_Color_確定_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_確定_Button.Click
        Call Friend_Color_確定_Button_Proc()
    End Sub

    ''' <summary>
    ''' Ends the dialog with return code 0 and leaves the edited Output number, name, color and
    ''' channels in place for both background and font.
    ''' </summary>
    Private Sub Friend_Color_確定_Button_Proc()
        '-- リターンコード
        dtColor_Form_Return = 0

        '-- 画面の終了
        Me.Close()
        Me.Dispose()

    End Sub

    '\\ クリックイベントエリア
    '\\ ＜リセットボタン＞、
    Private Sub Friend_Color_リセット_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_リセット_Button.Click
        ' Reset button click; the logic is in Friend_Color_リセット_Button_Proc.
        Call Friend_Color_リセット_Button_Proc()
    End Sub

    ''' <summary>
    ''' Throws away every edit by copying the Input values back into both Output sets. It repaints
    ''' the preview, both names and the active mode's labels and sliders, then clears both selection
    ''' statuses so later slider moves compare against Input again. The form stays open, and the
    ''' return code is set to 0.
    ''' </summary>
    Private Sub Friend_Color_リセット_Button_Proc()
        '-- リターンコード
        dtColor_Form_Return = 0

        ' INIT marks the rewrite of the shared values; the routine sets OPEN again at its end.
        dtColor_Form_Status = "INIT"
        '-- ＜カラーイメージ＞のタイトル名 「＊＊＊をリセット」をセット
        Friend_Color_Control_Label.Text = dtColor_Form_Color_Title & "をリセット"
        '<<<一時変数>>>に保持する出力値に入力値を内容をセット
        dtColor_Form_Output_Back_Color_No = dtColor_Form_Input_Back_Color_No
        dtColor_Form_Output_Back_Color_Name = dtColor_Form_Input_Back_Color_Name
        dtColor_Form_Output_Back_Color = dtColor_Form_Input_Back_Color
        dtColor_Form_Output_Back_Color_R = dtColor_Form_Input_Back_Color_R
        dtColor_Form_Output_Back_Color_G = dtColor_Form_Input_Back_Color_G
        dtColor_Form_Output_Back_Color_B = dtColor_Form_Input_Back_Color_B
        dtColor_Form_Output_Back_Color_A = dtColor_Form_Input_Back_Color_A
        dtColor_Form_Output_Font_Color_No = dtColor_Form_Input_Font_Color_No
        dtColor_Form_Output_Font_Color_Name = dtColor_Form_Input_Font_Color_Name
        dtColor_Form_Output_Font_Color = dtColor_Form_Input_Font_Color
        dtColor_Form_Output_Font_Color_R = dtColor_Form_Input_Font_Color_R
        dtColor_Form_Output_Font_Color_G = dtColor_Form_Input_Font_Color_G
        dtColor_Form_Output_Font_Color_B = dtColor_Form_Input_Font_Color_B
        dtColor_Form_Output_Font_Color_A = dtColor_Form_Input_Font_Color_A
        '-- ＜カラーイメージ＞背景色とフォント色に出力値セット
        Friend_Color_Control_Button.BackColor = dtColor_Form_Output_Back_Color
        Friend_Color_Control_Button.ForeColor = dtColor_Form_Output_Font_Color
        ' Both name labels are refreshed because a reset restores the background and the font at
        ' the same time.
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name

        '-- 選択モード別操作処理
        Select Case dtColor_Form_Select_Mode
            ' Only the active mode's channels go onto the shared labels and sliders; the other set
            ' appears when its radio button is next checked, because those handlers read the
            ' Output values that were just restored.
            Case 0      '<<<一時変数>>>に保持する選択モード 背景色
                '-- ＜カラーイメージ＞背景色のRGB値と透明度をセット (label)
                Friend_Color_R_Label.Text = dtColor_Form_Output_Back_Color_R
                Friend_Color_G_Label.Text = dtColor_Form_Output_Back_Color_G
                Friend_Color_B_Label.Text = dtColor_Form_Output_Back_Color_B
                Friend_Color_A_Label.Text = dtColor_Form_Output_Back_Color_A
                '-- ＜カラーイメージ＞背景色のRGB値と透明度をセット (trackbar)
                Friend_Color_R_TrackBar.Value = dtColor_Form_Output_Back_Color_R
                Friend_Color_G_TrackBar.Value = dtColor_Form_Output_Back_Color_G
                Friend_Color_B_TrackBar.Value = dtColor_Form_Output_Back_Color_B
                Friend_Color_A_TrackBar.Value = dtColor_Form_Output_Back_Color_A
            ' In font mode the sliders take the Input font channels, because the font Output set
            ' was just restored from Input.
            Case 1      '<<<一時変数>>>に保持する選択モード フォント色
                '-- ＜カラーイメージ＞フォント色のRGB値と透明度をセット (label)
                Friend_Color_R_Label.Text = dtColor_Form_Output_Font_Color_R
                Friend_Color_G_Label.Text = dtColor_Form_Output_Font_Color_G
                Friend_Color_B_Label.Text = dtColor_Form_Output_Font_Color_B
                Friend_Color_A_Label.Text = dtColor_Form_Output_Font_Color_A
                '-- ＜カラーイメージ＞フォント色のRGB値と透明度をセット (trackbar)
                Friend_Color_R_TrackBar.Value = dtColor_Form_Output_Font_Color_R
                Friend_Color_G_TrackBar.Value = dtColor_Form_Output_Font_Color_G
                Friend_Color_B_TrackBar.Value = dtColor_Form_Output_Font_Color_B
                Friend_Color_A_TrackBar.Value = dtColor_Form_Output_Font_Color_A
        End Select

        '-- 選択モード
        '-- <<<一時変数>>>に保持する選択背景色ステータス
        dtColor_Form_Select_Back_Color_Status = 0
        '-- <<<一時変数>>>に保持する選択フォント色ステータス
        dtColor_Form_Select_Font_Color_Status = 0

        ' The preview text returns to the title, replacing any color name that a list pick wrote
        ' there.
        Friend_Color_Control_Button.Text = dtColor_Form_Color_Title
        dtColor_Form_Status = "OPEN"

    End Sub

    '\\ 選択基準操作対象エリア "BACK" ～ "FONT"
    '\\ ＜背景色radioボタン＞　check開始
    Private Sub Friend_Color_Control_Back_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Color_Control_Back_RadioButton.CheckedChanged
        ' CheckedChanged fires on both the button that becomes checked and the one that becomes
        ' unchecked; the unchecked one returns here, so each mode switch does its work only once.
        If Not Friend_Color_Control_Back_RadioButton.Checked Then
            '-- チェックが外れた時は処理なし
            Return
        End If

        '-- <<<一時変数>>>に保持するステータス
        dtColor_Form_Status = "INIT"
        '-- 背景色操作
        dtColor_Form_Select_Mode = 0
        '-- ＜カラーイメージ＞のタイトル名 「＊＊＊の背景色モード」をセット
        Friend_Color_Control_Label.Text = dtColor_Form_Color_Title & "の背景色モード"
        '-- ＜カラーイメージ＞に保持する出力値をセット
        Friend_Color_Control_Button.BackColor = dtColor_Form_Output_Back_Color
        '-- ＜カラーイメージ＞背景色のRGB値と透明度をセット
        Friend_Color_R_Label.Text = dtColor_Form_Output_Back_Color_R
        ' Switching to background mode recolors only the preview's BackColor; its ForeColor keeps
        ' the font Output color it already shows.
        Friend_Color_G_Label.Text = dtColor_Form_Output_Back_Color_G
        Friend_Color_B_Label.Text = dtColor_Form_Output_Back_Color_B
        Friend_Color_A_Label.Text = dtColor_Form_Output_Back_Color_A
        ' The sliders now show the background's Output channels. These Value assignments raise no
        ' Scroll event, so they do not rewrite the Output number or name.
        Friend_Color_R_TrackBar.Value = dtColor_Form_Output_Back_Color_R
        Friend_Color_G_TrackBar.Value = dtColor_Form_Output_Back_Color_G
        Friend_Color_B_TrackBar.Value = dtColor_Form_Output_Back_Color_B
        Friend_Color_A_TrackBar.Value = dtColor_Form_Output_Back_Color_A
        '-- ＜カラーイメージ＞のタイトル名をセット
        Friend_Color_Control_Button.Text = dtColor_Form_Color_Title
        '-- ＜カラーリストカラー色＞背景色名、フォント色名をセット
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name
        ' Both names are shown whatever the mode, so the two labels always reflect the two Output
        ' sets.
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name
        '-- OPEN状態に設定
        dtColor_Form_Status = "OPEN"

    End Sub

    '\\ 選択基準操作対象 "FONT" ～
    '\\ ＜フォント色radioボタン＞　check開始
    Private Sub Friend_Color_Control_Font_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Color_Control_Font_RadioButton.CheckedChanged
        ' Same guard as the background radio button. Mode 1 sends every later list pick and slider
        ' move to the font Output set.
        If Not Friend_Color_Control_Font_RadioButton.Checked Then
            '-- チェックが外れた時は処理なし
            Return
        End If

        '-- <<<一時変数>>>ステータスを初期段階に
        dtColor_Form_Status = "INIT"
        '-- フォント色操作
        dtColor_Form_Select_Mode = 1

        '-- ＜カラーイメージ＞のタイトル名 「＊＊＊のフォント色モード」をセット
        Friend_Color_Control_Label.Text = dtColor_Form_Color_Title & "のフォント色モード"
        '-- ＜カラーイメージ＞の保持する出力値をセット
        Friend_Color_Control_Button.ForeColor = dtColor_Form_Output_Font_Color
        '-- ＜カラーイメージ＞フォント色のRGB値と透明度をセット
        Friend_Color_R_Label.Text = dtColor_Form_Output_Font_Color_R
        ' The labels now show the font channels; the background values stay in the Output
        ' background variables and return when background mode is chosen again.
        Friend_Color_G_Label.Text = dtColor_Form_Output_Font_Color_G
        Friend_Color_B_Label.Text = dtColor_Form_Output_Font_Color_B
        Friend_Color_A_Label.Text = dtColor_Form_Output_Font_Color_A
        ' As in background mode, these Value assignments raise no Scroll event and leave the
        ' Output number and name untouched.
        Friend_Color_R_TrackBar.Value = dtColor_Form_Output_Font_Color_R
        Friend_Color_G_TrackBar.Value = dtColor_Form_Output_Font_Color_G
        Friend_Color_B_TrackBar.Value = dtColor_Form_Output_Font_Color_B
        Friend_Color_A_TrackBar.Value = dtColor_Form_Output_Font_Color_A

        '-- ＜カラーイメージ＞のタイトル名をセット
        Friend_Color_Control_Button.Text = dtColor_Form_Color_Title
        '-- ＜カラーリストカラー色＞背景色名、フォント色名をセット
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name
        ' The name labels are refreshed in the same way as in the background handler.
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name
        '-- OPEN状態に設定
        dtColor_Form_Status = "OPEN"

    End Sub

    '\\ ＜チェックボックス操作：ＯＮ/ＯＦＦ＞　check開始
    Private Sub Friend_Color_Control_Select_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Color_Control_Select_CheckBox.CheckedChanged
        '-- チェックボックスの状態で内容を判断
        Select Case Friend_Color_Control_Select_CheckBox.Checked
            ' Ticking the box moves the stored list position and the list itself back to the first
            ' entry, then enables the list and both step buttons.
            Case True
                '-- 選択用＜カラーリスト選択する＞　＜色選択用コンボボックス＞TrueにEnabledを設定
                dtColor_Form_Select_ComboBox = 0
                ' This assignment can raise SelectedIndexChanged, which then applies that entry to
                ' the current mode.
                Friend_Color_Control_Color_ComboBox.SelectedIndex = dtColor_Form_Select_ComboBox
                Friend_Color_Control_Color_ComboBox.Enabled = True
                Friend_Color_Up_Button.Enabled = True
                Friend_Color_Down_Button.Enabled = True
            ' Unticking only disables the controls. Colors already taken from the list stay in the
            ' Output set, and both selection statuses keep their values.
            Case Else
                '-- 選択用＜カラーリスト選択する＞　＜色選択用コンボボックス＞の設定をDisabledに設定
                Friend_Color_Control_Color_ComboBox.Enabled = False
                Friend_Color_Down_Button.Enabled = False
                Friend_Color_Up_Button.Enabled = False
        End Select
    End Sub

    '\\ ＜色選択用コンボボックス＞　change開始
    Private Sub Friend_Color_Control_Color_ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Friend_Color_Control_Color_ComboBox.SelectedIndexChanged
        '-- ＜色選択用コンボボックス＞の選択された番号
        dtColor_Form_Status = "INIT"
        ' Applies the chosen list entry to the current mode. The index is stored in
        ' dtColor_Form_Select_ComboBox, which the Up and Down buttons also step from.
        dtColor_Form_Select_ComboBox = Friend_Color_Control_Color_ComboBox.SelectedIndex
        '-- ＜色選択用コンボボックス＞の選択された番号を正しくセット＊
        If dtColor_Form_Select_ComboBox < 0 Then
            ' A negative index means that no entry is selected. The stored position falls back to
            ' 0 and the status is set back to OPEN before returning, so no color changes and the
            ' status is not left at INIT.
            dtColor_Form_Select_ComboBox = 0
            dtColor_Form_Status = "OPEN"
            Return
        End If
        '-- ＜カラーイメージ＞に選択された色名をセット
        Friend_Color_Control_Button.Text = dtColor_Name(dtColor_Form_Select_ComboBox)
        '-- 選択モード別
        Select Case dtColor_Form_Select_Mode
            ' Background mode stores the entry's number, name, color and four channels as the
            ' Select set and copies them to the Output set. Example: picking index 3 stores number
            ' 3, dtColor_Name(3) and dtColor(3), and the labels and sliders take that color's
            ' channels.
            Case 0      '-- ＜選択モード＞：背景色
                '<<<一時変数>>>に保持する選択背景色ステータス 選択あり
                dtColor_Form_Select_Back_Color_Status = 1
                dtColor_Form_Select_Back_Color_No = dtColor_Form_Select_ComboBox   '<<<一時変数>>>に保持する選択背景色ナンバー
                dtColor_Form_Select_Back_Color_Name = dtColor_Name(dtColor_Form_Select_Back_Color_No)  '<<<一時変数>>>に保持する背景色名称
                dtColor_Form_Select_Back_Color = dtColor(dtColor_Form_Select_Back_Color_No)       '<<<一時変数>>>に保持する背景色
                dtColor_Form_Select_Back_Color_R = dtColor_Form_Select_Back_Color.R		'<<<一時変数>>>に保持するRed
                dtColor_Form_Select_Back_Color_G = dtColor_Form_Select_Back_Color.G		'<<<一時変数>>>に保持するGreen
                dtColor_Form_Select_Back_Color_B = dtColor_Form_Select_Back_Color.B		'<<<一時変数>>>に保持するBlue
                dtColor_Form_Select_Back_Color_A = dtColor_Form_Select_Back_Color.A		'<<<一時変数>>>に保持するAlpha(透明度)
                '-- ＜カラーイメージ＞背景色用 ＜色選択用コンボボックス＞で選択された色をセット
                Friend_Color_Control_Button.BackColor = dtColor_Form_Select_Back_Color

                '-- ＜選択モード＞：背景色
                '<<<一時変数>>>に保持する出力値を選択された背景色をセット
                dtColor_Form_Output_Back_Color_No = dtColor_Form_Select_Back_Color_No      '<<<一時変数>>>に保持する背景色ナンバーをセット
                ' The Output set now matches the pick exactly, so confirming right away returns
                ' the list entry's own number and name.
                dtColor_Form_Output_Back_Color_Name = dtColor_Form_Select_Back_Color_Name  '<<<一時変数>>>に保持する背景色名称をセット
                dtColor_Form_Output_Back_Color = dtColor_Form_Select_Back_Color            '<<<一時変数>>>に保持する背景色をセット
                dtColor_Form_Output_Back_Color_R = dtColor_Form_Select_Back_Color_R        '<<<一時変数>>>に保持するRed  をセット
                dtColor_Form_Output_Back_Color_G = dtColor_Form_Select_Back_Color_G        '<<<一時変数>>>に保持するGreen  をセット
                dtColor_Form_Output_Back_Color_B = dtColor_Form_Select_Back_Color_B        '<<<一時変数>>>に保持するBlue  をセット
                dtColor_Form_Output_Back_Color_A = dtColor_Form_Select_Back_Color_A        '<<<一時変数>>>に保持するAlpha(透明度)  をセット

                '-- ＜カラーイメージ＞背景色の選択値をセット
                Friend_Color_R_Label.Text = dtColor_Form_Select_Back_Color_R
                ' The labels take the picked channels directly, so they show the values the
                ' sliders are about to take.
                Friend_Color_G_Label.Text = dtColor_Form_Select_Back_Color_G
                Friend_Color_B_Label.Text = dtColor_Form_Select_Back_Color_B
                Friend_Color_A_Label.Text = dtColor_Form_Select_Back_Color_A
                ' The channels come from Color bytes, so they are always in the 0 to 255 range;
                ' the track bars must accept that range.
                Friend_Color_R_TrackBar.Value = dtColor_Form_Select_Back_Color_R
                Friend_Color_G_TrackBar.Value = dtColor_Form_Select_Back_Color_G
                Friend_Color_B_TrackBar.Value = dtColor_Form_Select_Back_Color_B
                Friend_Color_A_TrackBar.Value = dtColor_Form_Select_Back_Color_A
            ' Font mode mirrors the background branch, using the font Select and Output sets and
            ' the preview's ForeColor.
            Case 1      '-- ＜選択モード＞：フォント色
                '<<<一時変数>>>に保持するフォント色選択ステータス 選択ON
                dtColor_Form_Select_Font_Color_Status = 1
                '　選択値項目をセット
                dtColor_Form_Select_Font_Color_No = dtColor_Form_Select_ComboBox
                dtColor_Form_Select_Font_Color_Name = dtColor_Name(dtColor_Form_Select_Font_Color_No)
                dtColor_Form_Select_Font_Color = dtColor(dtColor_Form_Select_Font_Color_No)
                dtColor_Form_Select_Font_Color_R = dtColor_Form_Select_Font_Color.R
                dtColor_Form_Select_Font_Color_G = dtColor_Form_Select_Font_Color.G
                dtColor_Form_Select_Font_Color_B = dtColor_Form_Select_Font_Color.B
                dtColor_Form_Select_Font_Color_A = dtColor_Form_Select_Font_Color.A
                '-- ＜カラーイメージ＞フォント色用 ＜色選択用コンボボックス＞で選択された色をセット
                Friend_Color_Control_Button.ForeColor = dtColor_Form_Select_Font_Color
                '　出力項目をセット
                dtColor_Form_Output_Font_Color_No = dtColor_Form_Select_Font_Color_No
                ' The copy into the Output font set takes the name as well as the color, so the
                ' font name label below shows the list name.
                dtColor_Form_Output_Font_Color_Name = dtColor_Form_Select_Font_Color_Name
                dtColor_Form_Output_Font_Color = dtColor_Form_Select_Font_Color
                dtColor_Form_Output_Font_Color_R = dtColor_Form_Select_Font_Color_R
                dtColor_Form_Output_Font_Color_G = dtColor_Form_Select_Font_Color_G
                dtColor_Form_Output_Font_Color_B = dtColor_Form_Select_Font_Color_B
                dtColor_Form_Output_Font_Color_A = dtColor_Form_Select_Font_Color_A

                '-- ＜カラーイメージ＞フォント色の選択値をセット
                Friend_Color_R_Label.Text = dtColor_Form_Select_Font_Color_R
                Friend_Color_G_Label.Text = dtColor_Form_Select_Font_Color_G
                Friend_Color_B_Label.Text = dtColor_Form_Select_Font_Color_B
                Friend_Color_A_Label.Text = dtColor_Form_Select_Font_Color_A
                ' These Value assignments raise no Scroll event, so the number and name just
                ' stored are not overwritten.
                Friend_Color_R_TrackBar.Value = dtColor_Form_Select_Font_Color_R
                Friend_Color_G_TrackBar.Value = dtColor_Form_Select_Font_Color_G
                Friend_Color_B_TrackBar.Value = dtColor_Form_Select_Font_Color_B
                Friend_Color_A_TrackBar.Value = dtColor_Form_Select_Font_Color_A
        End Select

        ' Both names are refreshed after either branch, even though only one of them can have
        ' changed.
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name　   '<<<一時変数>>>に保持する背景色名称をセット
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name　  '<<<一時変数>>>に保持するフォント色名称をセット
        dtColor_Form_Status = "OPEN"

    End Sub


    ''' <summary>
    ''' Handles a user move of the red slider. The new value replaces the red channel of the current
    ''' mode's Output color, the color is rebuilt and previewed, and the Output number and name are
    ''' set by comparing all four channels with a reference. That reference is the Input color while
    ''' the mode's status is 0 and the picked list entry while it is 1.
    ''' </summary>
    Private Sub Friend_Color_R_TrackBar_Scroll(sender As Object, e As EventArgs) Handles Friend_Color_R_TrackBar.Scroll
        'データテーブル "dtColor_Form_Select_Mode"
        Dim myColor_Form_Select_Mode As Integer = Friend_Color_R_TrackBar.Value
        Select Case dtColor_Form_Select_Mode
            Case 0       '"R"の'背景色'のばあい　 'データテーブル "dtColor_Form_Output_Back_Color"
                dtColor_Form_Output_Back_Color_R = myColor_Form_Select_Mode
                ' FromArgb takes alpha first, then red, green and blue; each must be 0 to 255, or
                ' it throws ArgumentException.
                dtColor_Form_Output_Back_Color = System.Drawing.Color.FromArgb(
                    dtColor_Form_Output_Back_Color_A,
                    dtColor_Form_Output_Back_Color_R,
                    dtColor_Form_Output_Back_Color_G,
                    dtColor_Form_Output_Back_Color_B)
                Friend_Color_Control_Button.BackColor = dtColor_Form_Output_Back_Color
                Friend_Color_R_Label.Text = dtColor_Form_Output_Back_Color_R
                ' Example with status 0, Input background number 5 and channels A 255, R 240, G
                ' 240, B 240: moving R to 200 leaves the channels unequal, so the number becomes
                ' 200 and the name "999 ETC". Moving R back to 240 matches all four again and
                ' restores number 5 and its Input name.
                Select Case dtColor_Form_Select_Back_Color_Status
                    Case 0
                        If dtColor_Form_Output_Back_Color_A = dtColor_Form_Input_Back_Color_A And
                                dtColor_Form_Output_Back_Color_R = dtColor_Form_Input_Back_Color_R And
                                dtColor_Form_Output_Back_Color_G = dtColor_Form_Input_Back_Color_G And
                                dtColor_Form_Output_Back_Color_B = dtColor_Form_Input_Back_Color_B Then
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Input_Back_Color_No
                            dtColor_Form_Output_Back_Color_Name = dtColor_Form_Input_Back_Color_Name
                        Else
                            ' On any mismatch the Output number takes the slider's new value and
                            ' the name becomes the fixed text "999 ETC", which the name label then
                            ' shows.
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Output_Back_Color_R
                            dtColor_Form_Output_Back_Color_Name = "999 ETC"
                        End If
                    Case 1
                        ' With a list pick active, the match is tested against the picked
                        ' channels, so returning to exactly that color restores the picked number
                        ' and name rather than the Input ones.
                        If dtColor_Form_Output_Back_Color_A = dtColor_Form_Select_Back_Color_A And
                                dtColor_Form_Output_Back_Color_R = dtColor_Form_Select_Back_Color_R And
                                dtColor_Form_Output_Back_Color_G = dtColor_Form_Select_Back_Color_G And
                                dtColor_Form_Output_Back_Color_B = dtColor_Form_Select_Back_Color_B Then
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Select_Back_Color_No
                            dtColor_Form_Output_Back_Color_Name = dtColor_Form_Select_Back_Color_Name
                        Else
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Output_Back_Color_R
                            dtColor_Form_Output_Back_Color_Name = "999 ETC"
                        End If
                End Select
            ' Font mode runs the same steps on the font Output set, chooses its reference by the
            ' font status and recolors the preview's ForeColor.
            Case 1        '"R"の'フォント色'のばあい 'データテーブル "dtColor_Form_Output_Font_Color "
                dtColor_Form_Output_Font_Color_R = myColor_Form_Select_Mode
                dtColor_Form_Output_Font_Color = System.Drawing.Color.FromArgb(
                    dtColor_Form_Output_Font_Color_A,
                    dtColor_Form_Output_Font_Color_R,
                    dtColor_Form_Output_Font_Color_G,
                    dtColor_Form_Output_Font_Color_B)
                Friend_Color_Control_Button.ForeColor = dtColor_Form_Output_Font_Color
                Friend_Color_R_Label.Text = dtColor_Form_Output_Font_Color_R
                Select Case dtColor_Form_Select_Font_Color_Status
                    Case 0
                        ' As in background mode, all four font channels must match for the Input
                        ' number and name to come back; a one-step difference in any channel gives
                        ' "999 ETC".
                        If dtColor_Form_Output_Font_Color_A = dtColor_Form_Input_Font_Color_A And
                                dtColor_Form_Output_Font_Color_R = dtColor_Form_Input_Font_Color_R And
                                dtColor_Form_Output_Font_Color_G = dtColor_Form_Input_Font_Color_G And
                                dtColor_Form_Output_Font_Color_B = dtColor_Form_Input_Font_Color_B Then
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Input_Font_Color_No
                            dtColor_Form_Output_Font_Color_Name = dtColor_Form_Input_Font_Color_Name
                        Else
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Output_Font_Color_R
                            dtColor_Form_Output_Font_Color_Name = "999 ETC"
                        End If
                    Case 1
                        If dtColor_Form_Output_Font_Color_A = dtColor_Form_Select_Font_Color_A And
                                dtColor_Form_Output_Font_Color_R = dtColor_Form_Select_Font_Color_R And
                                dtColor_Form_Output_Font_Color_G = dtColor_Form_Select_Font_Color_G And
                                dtColor_Form_Output_Font_Color_B = dtColor_Form_Select_Font_Color_B Then
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Select_Font_Color_No
                            dtColor_Form_Output_Font_Color_Name = dtColor_Form_Select_Font_Color_Name
                        Else
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Output_Font_Color_R
                            dtColor_Form_Output_Font_Color_Name = "999 ETC"
                        End If
                End Select

        End Select
        ' Both name labels are refreshed whatever the mode, because only the active set's name can
        ' have changed.
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name
    End Sub
    ''' <summary>
    ''' Same logic as the red slider, applied to the green channel; on a mismatch the Output number
    ''' takes the green value.
    ''' </summary>
    Private Sub Friend_Color_G_TrackBar_Scroll(sender As Object, e As EventArgs) Handles Friend_Color_G_TrackBar.Scroll
        'データテーブル "dtColor_Form_Select_Mode"
        Dim myColor_Form_Select_Mode As Integer = Friend_Color_G_TrackBar.Value
        Select Case dtColor_Form_Select_Mode
            Case 0        '"G"の'背景色'のばあい　 'データテーブル "dtColor_Form_Output_Back_Color"
                ' Only green changes; the other three channels come from the current Output
                ' values, which a list pick, a reset or another slider may have set.
                dtColor_Form_Output_Back_Color_G = myColor_Form_Select_Mode
                dtColor_Form_Output_Back_Color = System.Drawing.Color.FromArgb(
                    dtColor_Form_Output_Back_Color_A,
                    dtColor_Form_Output_Back_Color_R,
                    dtColor_Form_Output_Back_Color_G,
                    dtColor_Form_Output_Back_Color_B)
                Friend_Color_Control_Button.BackColor = dtColor_Form_Output_Back_Color
                Friend_Color_G_Label.Text = dtColor_Form_Output_Back_Color_G
                Select Case dtColor_Form_Select_Back_Color_Status
                    Case 0
                        If dtColor_Form_Output_Back_Color_A = dtColor_Form_Input_Back_Color_A And
                                dtColor_Form_Output_Back_Color_R = dtColor_Form_Input_Back_Color_R And
                                dtColor_Form_Output_Back_Color_G = dtColor_Form_Input_Back_Color_G And
                                dtColor_Form_Output_Back_Color_B = dtColor_Form_Input_Back_Color_B Then
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Input_Back_Color_No
                            dtColor_Form_Output_Back_Color_Name = dtColor_Form_Input_Back_Color_Name
                        Else
                            ' Example: with the other channels matching the reference and G moved
                            ' from 240 to 128, the number becomes 128 and the name "999 ETC".
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Output_Back_Color_G
                            dtColor_Form_Output_Back_Color_Name = "999 ETC"
                        End If
                    Case 1
                        If dtColor_Form_Output_Back_Color_A = dtColor_Form_Select_Back_Color_A And
                                dtColor_Form_Output_Back_Color_R = dtColor_Form_Select_Back_Color_R And
                                dtColor_Form_Output_Back_Color_G = dtColor_Form_Select_Back_Color_G And
                                dtColor_Form_Output_Back_Color_B = dtColor_Form_Select_Back_Color_B Then
                            ' A list pick whose channels match again after the move restores the
                            ' picked number and name.
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Select_Back_Color_No
                            dtColor_Form_Output_Back_Color_Name = dtColor_Form_Select_Back_Color_Name
                        Else
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Output_Back_Color_G
                            dtColor_Form_Output_Back_Color_Name = "999 ETC"
                        End If
                End Select
            Case 1   '"G"の'フォント色'のばあい 'データテーブル "dtColor_Form_Output_Font_Color "
                ' In font mode only the font green channel changes, and the comparison uses the
                ' font status and font references.
                dtColor_Form_Output_Font_Color_G = myColor_Form_Select_Mode
                dtColor_Form_Output_Font_Color = System.Drawing.Color.FromArgb(
                    dtColor_Form_Output_Font_Color_A,
                    dtColor_Form_Output_Font_Color_R,
                    dtColor_Form_Output_Font_Color_G,
                    dtColor_Form_Output_Font_Color_B)
                Friend_Color_Control_Button.ForeColor = dtColor_Form_Output_Font_Color
                Friend_Color_G_Label.Text = dtColor_Form_Output_Font_Color_G
                Select Case dtColor_Form_Select_Font_Color_Status
                    Case 0
                        If dtColor_Form_Output_Font_Color_A = dtColor_Form_Input_Font_Color_A And
                                dtColor_Form_Output_Font_Color_R = dtColor_Form_Input_Font_Color_R And
                                dtColor_Form_Output_Font_Color_G = dtColor_Form_Input_Font_Color_G And
                                dtColor_Form_Output_Font_Color_B = dtColor_Form_Input_Font_Color_B Then
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Input_Font_Color_No
                            dtColor_Form_Output_Font_Color_Name = dtColor_Form_Input_Font_Color_Name
                        Else
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Output_Font_Color_G
                            dtColor_Form_Output_Font_Color_Name = "999 ETC"
                        End If
                    Case 1
                        If dtColor_Form_Output_Font_Color_A = dtColor_Form_Select_Font_Color_A And
                                dtColor_Form_Output_Font_Color_R = dtColor_Form_Select_Font_Color_R And
                                dtColor_Form_Output_Font_Color_G = dtColor_Form_Select_Font_Color_G And
                                dtColor_Form_Output_Font_Color_B = dtColor_Form_Select_Font_Color_B Then
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Select_Font_Color_No
                            dtColor_Form_Output_Font_Color_Name = dtColor_Form_Select_Font_Color_Name
                        Else
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Output_Font_Color_G
                            dtColor_Form_Output_Font_Color_Name = "999 ETC"
                        End If
                End Select
        End Select
        ' Both names are refreshed here just as at the end of the red handler.
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name
    End Sub
    ''' <summary>
    ''' Same logic as the red slider, applied to the blue channel; on a mismatch the Output number
    ''' takes the blue value.
    ''' </summary>
    Private Sub Friend_Color_B_TrackBar_Scroll(sender As Object, e As EventArgs) Handles Friend_Color_B_TrackBar.Scroll
        'データテーブル "dtColor_Form_Select_Mode"
        Dim myColor_Form_Select_Mode As Integer = Friend_Color_B_TrackBar.Value
        Select Case dtColor_Form_Select_Mode
            Case 0        '"B"の'背景色'のばあい　 'データテーブル "dtColor_Form_Output_Back_Color"
                ' Only blue changes; the alpha, red and green in the rebuilt color come from the
                ' stored Output values.
                dtColor_Form_Output_Back_Color_B = myColor_Form_Select_Mode
                dtColor_Form_Output_Back_Color = System.Drawing.Color.FromArgb(
                    dtColor_Form_Output_Back_Color_A,
                    dtColor_Form_Output_Back_Color_R,
                    dtColor_Form_Output_Back_Color_G,
                    dtColor_Form_Output_Back_Color_B)
                Friend_Color_Control_Button.BackColor = dtColor_Form_Output_Back_Color
                Friend_Color_B_Label.Text = dtColor_Form_Output_Back_Color_B
                Select Case dtColor_Form_Select_Back_Color_Status
                    Case 0
                        If dtColor_Form_Output_Back_Color_A = dtColor_Form_Input_Back_Color_A And
                                dtColor_Form_Output_Back_Color_R = dtColor_Form_Input_Back_Color_R And
                                dtColor_Form_Output_Back_Color_G = dtColor_Form_Input_Back_Color_G And
                                dtColor_Form_Output_Back_Color_B = dtColor_Form_Input_Back_Color_B Then
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Input_Back_Color_No
                            dtColor_Form_Output_Back_Color_Name = dtColor_Form_Input_Back_Color_Name
                        Else
                            ' Example: with the reference channels 255, 240, 240, 240 and B moved
                            ' to 16, the number becomes 16.
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Output_Back_Color_B
                            dtColor_Form_Output_Back_Color_Name = "999 ETC"
                        End If
                    Case 1
                        If dtColor_Form_Output_Back_Color_A = dtColor_Form_Select_Back_Color_A And
                                dtColor_Form_Output_Back_Color_R = dtColor_Form_Select_Back_Color_R And
                                dtColor_Form_Output_Back_Color_G = dtColor_Form_Select_Back_Color_G And
                                dtColor_Form_Output_Back_Color_B = dtColor_Form_Select_Back_Color_B Then
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Select_Back_Color_No
                            dtColor_Form_Output_Back_Color_Name = dtColor_Form_Select_Back_Color_Name
                        Else
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Output_Back_Color_B
                            dtColor_Form_Output_Back_Color_Name = "999 ETC"
                        End If
                End Select
            Case 1   '"B"の'フォント色'のばあい 'データテーブル "dtColor_Form_Output_Font_Color "
                ' In font mode the blue value goes into the font Output set and the preview's
                ' ForeColor.
                dtColor_Form_Output_Font_Color_B = myColor_Form_Select_Mode
                dtColor_Form_Output_Font_Color = System.Drawing.Color.FromArgb(
                    dtColor_Form_Output_Font_Color_A,
                    dtColor_Form_Output_Font_Color_R,
                    dtColor_Form_Output_Font_Color_G,
                    dtColor_Form_Output_Font_Color_B)
                Friend_Color_Control_Button.ForeColor = dtColor_Form_Output_Font_Color
                Friend_Color_B_Label.Text = dtColor_Form_Output_Font_Color_B
                Select Case dtColor_Form_Select_Font_Color_Status
                    Case 0
                        If dtColor_Form_Output_Font_Color_A = dtColor_Form_Input_Font_Color_A And
                                dtColor_Form_Output_Font_Color_R = dtColor_Form_Input_Font_Color_R And
                                dtColor_Form_Output_Font_Color_G = dtColor_Form_Input_Font_Color_G And
                                dtColor_Form_Output_Font_Color_B = dtColor_Form_Input_Font_Color_B Then
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Input_Font_Color_No
                            dtColor_Form_Output_Font_Color_Name = dtColor_Form_Input_Font_Color_Name
                        Else
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Output_Font_Color_B
                            dtColor_Form_Output_Font_Color_Name = "999 ETC"
                        End If
                    Case 1
                        If dtColor_Form_Output_Font_Color_A = dtColor_Form_Select_Font_Color_A And
                                dtColor_Form_Output_Font_Color_R = dtColor_Form_Select_Font_Color_R And
                                dtColor_Form_Output_Font_Color_G = dtColor_Form_Select_Font_Color_G And
                                dtColor_Form_Output_Font_Color_B = dtColor_Form_Select_Font_Color_B Then
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Select_Font_Color_No
                            dtColor_Form_Output_Font_Color_Name = dtColor_Form_Select_Font_Color_Name
                        Else
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Output_Font_Color_B
                            dtColor_Form_Output_Font_Color_Name = "999 ETC"
                        End If
                End Select
        End Select
        ' Both name labels are refreshed at the end, as in the other slider handlers.
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name
    End Sub

    ''' <summary>
    ''' Same logic as the red slider, applied to the alpha channel; on a mismatch the Output number
    ''' takes the alpha value.
    ''' </summary>
    Private Sub Friend_Color_A_TrackBar_Scroll(sender As Object, e As EventArgs) Handles Friend_Color_A_TrackBar.Scroll
        'データテーブル "dtColor_Form_Select_Mode"
        Dim myColor_Form_Select_Mode As Integer = Friend_Color_A_TrackBar.Value
        Select Case dtColor_Form_Select_Mode
            Case 0        '"A"の'背景色'のばあい　 'データテーブル "dtColor_Form_Output_Back_Color"
                ' Alpha is passed to FromArgb as its first argument, so moving this slider
                ' rebuilds the color with the same red, green and blue values.
                dtColor_Form_Output_Back_Color_A = myColor_Form_Select_Mode
                dtColor_Form_Output_Back_Color = System.Drawing.Color.FromArgb(
                    dtColor_Form_Output_Back_Color_A,
                    dtColor_Form_Output_Back_Color_R,
                    dtColor_Form_Output_Back_Color_G,
                    dtColor_Form_Output_Back_Color_B)
                Friend_Color_Control_Button.BackColor = dtColor_Form_Output_Back_Color
                Friend_Color_A_Label.Text = dtColor_Form_Output_Back_Color_A
                Select Case dtColor_Form_Select_Back_Color_Status
                    Case 0
                        If dtColor_Form_Output_Back_Color_A = dtColor_Form_Input_Back_Color_A And
                                dtColor_Form_Output_Back_Color_R = dtColor_Form_Input_Back_Color_R And
                                dtColor_Form_Output_Back_Color_G = dtColor_Form_Input_Back_Color_G And
                                dtColor_Form_Output_Back_Color_B = dtColor_Form_Input_Back_Color_B Then
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Input_Back_Color_No
                            dtColor_Form_Output_Back_Color_Name = dtColor_Form_Input_Back_Color_Name
                        Else
                            ' Example: with the reference alpha 255 and A moved to 128, the number
                            ' becomes 128 and the name "999 ETC"; moving A back to 255 restores
                            ' the reference number if R, G and B still match.
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Output_Back_Color_A
                            dtColor_Form_Output_Back_Color_Name = "999 ETC"
                        End If
                    Case 1
                        If dtColor_Form_Output_Back_Color_A = dtColor_Form_Select_Back_Color_A And
                                dtColor_Form_Output_Back_Color_R = dtColor_Form_Select_Back_Color_R And
                                dtColor_Form_Output_Back_Color_G = dtColor_Form_Select_Back_Color_G And
                                dtColor_Form_Output_Back_Color_B = dtColor_Form_Select_Back_Color_B Then
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Select_Back_Color_No
                            dtColor_Form_Output_Back_Color_Name = dtColor_Form_Select_Back_Color_Name
                        Else
                            dtColor_Form_Output_Back_Color_No = dtColor_Form_Output_Back_Color_A
                            dtColor_Form_Output_Back_Color_Name = "999 ETC"
                        End If
                End Select
            Case 1     '"A"の'フォント色'のばあい 'データテーブル "dtColor_Form_Output_Font_Color "
                ' In font mode the alpha value goes into the font Output set and the preview's
                ' ForeColor.
                dtColor_Form_Output_Font_Color_A = myColor_Form_Select_Mode
                dtColor_Form_Output_Font_Color = System.Drawing.Color.FromArgb(
                    dtColor_Form_Output_Font_Color_A,
                    dtColor_Form_Output_Font_Color_R,
                    dtColor_Form_Output_Font_Color_G,
                    dtColor_Form_Output_Font_Color_B)
                Friend_Color_Control_Button.ForeColor = dtColor_Form_Output_Font_Color
                Friend_Color_A_Label.Text = dtColor_Form_Output_Font_Color_A
                Select Case dtColor_Form_Select_Font_Color_Status
                    Case 0
                        If dtColor_Form_Output_Font_Color_A = dtColor_Form_Input_Font_Color_A And
                                dtColor_Form_Output_Font_Color_R = dtColor_Form_Input_Font_Color_R And
                                dtColor_Form_Output_Font_Color_G = dtColor_Form_Input_Font_Color_G And
                                dtColor_Form_Output_Font_Color_B = dtColor_Form_Input_Font_Color_B Then
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Input_Font_Color_No
                            dtColor_Form_Output_Font_Color_Name = dtColor_Form_Input_Font_Color_Name
                        Else
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Output_Font_Color_A
                            dtColor_Form_Output_Font_Color_Name = "999 ETC"
                        End If
                    Case 1
                        If dtColor_Form_Output_Font_Color_A = dtColor_Form_Select_Font_Color_A And
                                dtColor_Form_Output_Font_Color_R = dtColor_Form_Select_Font_Color_R And
                                dtColor_Form_Output_Font_Color_G = dtColor_Form_Select_Font_Color_G And
                                dtColor_Form_Output_Font_Color_B = dtColor_Form_Select_Font_Color_B Then
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Select_Font_Color_No
                            dtColor_Form_Output_Font_Color_Name = dtColor_Form_Select_Font_Color_Name
                        Else
                            dtColor_Form_Output_Font_Color_No = dtColor_Form_Output_Font_Color_A
                            dtColor_Form_Output_Font_Color_Name = "999 ETC"
                        End If
                End Select
        End Select
        ' Both name labels are refreshed at the end, as in the other slider handlers.
        Friend_Color_Back_Color_Label.Text = dtColor_Form_Output_Back_Color_Name
        Friend_Color_Font_Color_Label.Text = dtColor_Form_Output_Font_Color_Name
    End Sub

    ''' <summary>
    ''' Steps the list one entry forward from the stored position.
    ''' </summary>
    Private Sub Friend_Color_Up_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Up_Button.Click
        ' The stored position is increased before the bound check, so it can reach
        ' dtColor_Master_Entry. Example with 10 entries at index 9: the position becomes 10, and
        ' the list stays on 9.
        dtColor_Form_Select_ComboBox += 1
        If dtColor_Form_Select_ComboBox < dtColor_Master_Entry Then
            ' Setting SelectedIndex raises SelectedIndexChanged, which applies the new entry to
            ' the current mode and stores the index again.
            Friend_Color_Control_Color_ComboBox.SelectedIndex = dtColor_Form_Select_ComboBox
        End If
    End Sub

    ''' <summary>
    ''' Steps the list one entry back when the stored position is above 0; at 0 nothing happens.
    ''' </summary>
    Private Sub Friend_Color_Down_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Down_Button.Click
        If dtColor_Form_Select_ComboBox > 0 Then
            ' A position above dtColor_Master_Entry is pulled back to the last entry; otherwise it
            ' drops by one. Example with 10 entries: after Up has left the position at 10, Down
            ' gives 9, the last entry.
            If dtColor_Form_Select_ComboBox > dtColor_Master_Entry Then
                dtColor_Form_Select_ComboBox = dtColor_Master_Entry - 1
            Else
                dtColor_Form_Select_ComboBox -= 1
            End If
            ' The list moves to the new position, and SelectedIndexChanged applies that entry to
            ' the current mode.
            Friend_Color_Control_Color_ComboBox.SelectedIndex = dtColor_Form_Select_ComboBox
        End If
    End Sub


End Class
