''' <summary>
''' Shows a one-line rename box and checks the name typed into it. On load it places itself from the
''' shared dtFile_ReName_Index_* position values, fills the text box with
''' dtFile_Call_ReName_File_Name and clears dtFile_ReName_File_Name. On button click it checks the
''' typed name in a fixed order. A valid name is copied into dtFile_ReName_File_Name; any other
''' result shows a warning through Friend_Short_Msg_Form and leaves that variable empty. The form
''' closes and disposes itself after every click, so the position values and the original name must
''' be set before it is shown.
''' </summary>
Public Class Friend_Menu_ReName_Form
    ''' <summary>
    ''' Lays the form just below and right of the rename index position. With Top 100, Left 200 and
    ''' Width 400 the form lands at Top 125, Left 224 and Width 376. The height is fixed at 28.
    ''' </summary>
    Private Sub Friend_Menu_ReName_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '----------------------------------------------------------------------------------------------------------------------------------------
        ' 初期設定処理 [ Friend_Menu_ReName_Form.Friend_Menu_ReName_Form_Load ] 
        '----------------------------------------------------------------------------------------------------------------------------------------
        Me.Top = dtFile_ReName_Index_Top + 25                                                               ' ウィンドウのセット          　
        Me.Left = dtFile_ReName_Index_Left + 24                                                             ' ウィンドウのセット          　
        Me.Width = dtFile_ReName_Index_Width - 24                                                           ' ウィンドウのセット          　
        Me.Height = 28                                                                                      ' ウィンドウのセット          　
        ' When the form's bottom edge would reach dcWindows_Max_Height, the form flips above the
        ' index position. With an index Top of 765 and a limit of 800, the first Top is 790 and
        ' its bottom 818 is 800 or more, so Top becomes 765 - 28 = 737.
        If dcWindows_Max_Height <= (Me.Top + Me.Height) Then                                                ' 画面下に「Form」がある場合　
            Me.Top = dtFile_ReName_Index_Top - Me.Height                                                    ' ウィンドウのセット          　
        End If                                                                                              ' 
        ' The text box follows the computed form width, less 32 pixels, so a wider rename index
        ' gives a wider edit field.
        Friend_Menu_ReName_TextBox.Width = (Me.Width - 32)                                                  ' TextBoxサイズセット         　
        ' The current name is pre-filled so the user edits it instead of retyping it. It is also
        ' the value that the same-name check compares against.
        Friend_Menu_ReName_TextBox.Text = dtFile_Call_ReName_File_Name                                      ' ファイル名称として表示      　
        ' The result is cleared on every load so an earlier rename cannot leak into this one. Only
        ' a valid click sets it again.
        dtFile_ReName_File_Name = ""                                                                        ' リネーム済変数初期化        　
        '----------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' The checks form one ElseIf chain, so only the first rule that matches sets the flag. The
    ''' flag starts at "O" (valid), and each failed rule replaces it with "N", "S" or "E".
    ''' </summary>
    Private Sub Friend_Menu_ReName_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_ReName_Button.Click
        '----------------------------------------------------------------------------------------------------------------------------------------
        ' リネーム処理 [ Friend_Menu_ReName_Form.Friend_Menu_ReName_Button_Click ] 
        '----------------------------------------------------------------------------------------------------------------------------------------
        ' メインチェック処理                                                                                             　
        '----------------------------------------------------------------------------------------------------------------------------------------
        Dim vsMain_Error As Char = "O"c                                                                     ' メイン処理用エラーフラグ    　
        ' The empty check runs first, so a blank entry reports "not set" and never the more
        ' general "invalid" message.
        If Friend_Menu_ReName_TextBox.Text = "" Then                                                        ' リネーム名がNULLの場合      　
            vsMain_Error = "N"c                                                                             ' リネーム名NULLエラー        　
        ElseIf Friend_Menu_ReName_TextBox.Text = dtFile_Call_ReName_File_Name Then                          ' リネーム名が同名の場合      　
            vsMain_Error = "S"c                                                                             ' リネーム名が同名エラー      　
        ElseIf Friend_Menu_ReName_TextBox.Text.IndexOfAny("\/:*?""<>|".ToCharArray()) >= 0 Then            ' 禁止文字を含む場合          　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = " " Then                                  ' 先頭文字が 空白 の場合      　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = "\" Then                                  ' 先頭文字が \ の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = "/" Then                                  ' 先頭文字が / の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = ":" Then                                  ' 先頭文字が : の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = "?" Then                                  ' 先頭文字が ? の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = """" Then                                 ' 先頭文字が " の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = "<" Then                                  ' 先頭文字が < の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = ">" Then                                  ' 先頭文字が > の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = "|" Then                                  ' 先頭文字が | の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        ElseIf Strings.Left(Friend_Menu_ReName_TextBox.Text, 1) = "." Then                                  ' 先頭文字が . の場合         　
            vsMain_Error = "E"c                                                                             ' リネーム失敗エラー          　
        Else
            ' This is the only place the result variable is set, so it holds a name only when
            ' every check above has passed.
            dtFile_ReName_File_Name = Friend_Menu_ReName_TextBox.Text                                       ' リネーム名の引用            　
        End If                                                                                              ' 
        '----------------------------------------------------------------------------------------------------------------------------------------
        ' メインチェック処理                                                                                             　
        '----------------------------------------------------------------------------------------------------------------------------------------
        Select Case vsMain_Error                                                                            ' メインチェック [ 正常以外 ]　
            Case "N"c                                                                                       ' リネーム名がNULLの場合      　
                dtShort_Mag_Top = dtFile_ReName_Index_Top                                                   ' メセージ表示上          　
                ' CShort raises an overflow error when the index Left plus 24 falls outside the
                ' Short range.
                dtShort_Msg_Left = CShort(dtFile_ReName_Index_Left + 24)                                    ' メセージ表示左          　
                dtShort_Msg_Width = 350                                                                     ' メセージ表示幅          　
                dtShort_Mag = "*W リネーム処理をスキップ" & vbCrLf &
                              "リネーム名が未設定です。"                                                 ' メセージ設定                　
                ' The position, width and text values are all assigned before this call, so the
                ' call runs with the values for the current warning.
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()                                            ' メセージ表示                　
            Case "S"c                                                                                       ' リネーム名が同名の場合      　
                dtShort_Mag_Top = dtFile_ReName_Index_Top                                                   ' メセージ表示上          　
                dtShort_Msg_Left = CShort(dtFile_ReName_Index_Left + 24)                                    ' メセージ表示左          　
                dtShort_Msg_Width = 350                                                                     ' メセージ表示幅          　
                dtShort_Mag = "*W リネーム処理をスキップ" & vbCrLf &
                              "リネーム名が同一です。"                                                    ' メセージ設定                　
                ' Reached when the name is unchanged. The result variable stays empty, as set at
                ' load.
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()                                            ' メセージ表示                　
            Case "E"c                                                                                       ' リネーム名が不正の場合      　
                dtShort_Mag_Top = dtFile_ReName_Index_Top                                                   ' メセージ表示上          　
                dtShort_Msg_Left = CShort(dtFile_ReName_Index_Left + 24)                                    ' メセージ表示左          　
                dtShort_Msg_Width = 350                                                                     ' メセージ表示幅          　
                dtShort_Mag = "*W リネーム処理をスキップ" & vbCrLf &
                              "リネーム名が不正です。"                                                    ' メセージ設定                　
                ' Covers every forbidden-character and bad-first-character case with one shared
                ' "invalid" text.
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()                                            ' メセージ表示                　
            ' A valid name shows no message. Its value is already in dtFile_ReName_File_Name.
            Case "O"c                                                                                       ' 正常の場合                  　
                ' 処理なし                                                                                  ' その他                       　
        End Select                                                                                          ' 
        ' The form closes after every click, valid or not. One attempt ends the dialog, and a
        ' rejected name means opening the form again.
        Me.Close()                                                                                          ' フォーム終了                 
        ' Dispose follows Close and releases the form's resources, so none of its controls should
        ' be used after this line.
        Me.Dispose()                                                                                        ' フォーム破棄                 
        '----------------------------------------------------------------------------------------------------------------------------------------
    End Sub
End Class
