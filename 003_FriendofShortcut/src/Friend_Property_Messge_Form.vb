''' <summary>
''' Shows a pop-up listing the properties of one index entry, read from the shared dtIndex_Property
''' record and option settings. On load it applies the configured colours and builds the whole text
''' in the shared dsMsgDialog_Msg string. Which lines it adds depends on the entry's status and ID,
''' and the finished text goes into the text box. It then starts a timer whose interval is an option
''' value in seconds. The form closes and disposes itself on the first timer tick, or sooner if the
''' user clicks the form, the text box or the picture box.
''' </summary>
Public Class Friend_Property_Messge_Form

    Dim ptPonit_Start As Point
    Dim ptPonit_Mouse As Point
    Dim ptPonit_Top As Integer
    Dim ptPonit_Left As Integer

    Private Sub Friend_Property_Messge_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Colours come from the shared option values, so the pop-up matches the rest of the
        ' program's forms.
        Me.ForeColor = dtOption_Color_Form_Font                              ' フォーム・フォント色
        Me.BackColor = dtOption_Color_Form_Color                             ' フォーム・背景色
        Friend_Property_TextBox.ForeColor = dtOption_Color_Form_Font         ' テキスト・フォント色
        Friend_Property_TextBox.BackColor = dtOption_Color_Form_Color        ' テキスト・背景色

        Dim ws_Font_Size As String
        ' Values 0, 1 and 2 map to the three size labels, and any other value falls back to the
        ' 9.0 label. The label is only appended to the message text and does not change the text
        ' box font.
        Select Case dtOption_Select_25
            Case 0
                ws_Font_Size = " MSｺﾞｼｯｸ（9.0）"
            Case 1
                ws_Font_Size = " MSｺﾞｼｯｸ（9.5）"
            Case 2
                ws_Font_Size = " MSｺﾞｼｯｸ（10.0）"
            Case Else
                ws_Font_Size = " MSｺﾞｼｯｸ（9.0）"
        End Select

        ' Assigning here, rather than appending, discards whatever an earlier dialog left in the
        ' shared string.
        dsMsgDialog_Msg = dcProgram_Msg_Title + vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg + "インデックスのプロパティ  　<フォームのクリックで閉じます。>" + vbCrLf
        ' Shows the entry's position against dtIndex_Last_Entry, followed by its page and group
        ' positions.
        dsMsgDialog_Msg = dsMsgDialog_Msg + "・エントリー  ： " & dtIndex_Property.Entry & " / " & dtIndex_Last_Entry & "　（ ページ ： " & dtIndex_Property.Page & " － " & dtIndex_Property.Page_Entry & " ）　（ グループ ： " & dtIndex_Property.Group & " － " & dtIndex_Property.Group_Entry & " ）" + vbCrLf

        dsMsgDialog_Msg = dsMsgDialog_Msg + "・インデックス ： " & dtIndex_Property.Index_Type & ws_Font_Size & "  ( Height：" & dtIndex_Property.Height & " - Width：" & dtIndex_Property.Button_Width & " )" + vbCrLf

        ' Only A, D, H, N and Z add a status line; any other status adds none.
        Select Case dtIndex_Property.Status
            Case "A"c
                dsMsgDialog_Msg = dsMsgDialog_Msg + "・ステータス　： " + dtIndex_Property.Status + " （Activ） " + vbCrLf

            Case "D"c
                dsMsgDialog_Msg = dsMsgDialog_Msg + "・ステータス　： " + dtIndex_Property.Status + " （Delete） " + vbCrLf

            Case "H"c
                dsMsgDialog_Msg = dsMsgDialog_Msg + "・ステータス　： " + dtIndex_Property.Status + " （Hold） " + vbCrLf

            Case "N"c, "Z"c
                dsMsgDialog_Msg = dsMsgDialog_Msg + "・ステータス　：" + dtIndex_Property.Status + " （未使用） " + vbCrLf

        End Select

        ' Unused entries (N or Z) stop after the status line, so no directory or file lines are
        ' added.
        Select Case dtIndex_Property.Status
            Case "N"c, "Z"c

            Case Else
                ' The module routines exchange data through shared values. The width is set before
                ' the first call, dtButton_Text_ORG is set before the second, and the result is
                ' read from dtButton_Text_Left, so this order must be kept.
                dtButton_Text_Width = CShort(Friend_Property_TextBox.Width - 20)
                Call Friend_Module_Index_Sub_Text_Widt_Text_Count_Widt()
                dtButton_Text_ORG = "・ディレクトリ： " & dtIndex_Property.Dir
                Call Friend_Module_Index_Sub_Text_Widt_Text_Sub_Left25_Right()
                dsMsgDialog_Msg = dsMsgDialog_Msg + dtButton_Text_Left + vbCrLf

                ' F and W show a folder with dates but no size. L, U and D also show a size. Any
                ' other ID adds nothing after the directory.
                Select Case dtIndex_Property.ID
                    Case "F"c, "W"c
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・フォルダ　　： " + dtIndex_Property.File_Name + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・アクセス日付： " + dtIndex_Property.Access_Date + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・更新日付　　： " + dtIndex_Property.Write_Date + vbCrLf

                    Case "L"c
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・実行ファイル： " + dtIndex_Property.File_Name + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・サイズ　  　： " + dtIndex_Property.Size + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・アクセス日付： " + dtIndex_Property.Access_Date + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・更新日付　　： " + dtIndex_Property.Write_Date + vbCrLf

                    Case "U"c
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・ＵＲＬ　　　： " + dtIndex_Property.File_Name + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・サイズ　  　： " + dtIndex_Property.Size + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・アクセス日付： " + dtIndex_Property.Access_Date + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・更新日付　　： " + dtIndex_Property.Write_Date + vbCrLf

                    Case "D"c
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・ファイル  　： " + dtIndex_Property.File_Name + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・サイズ　  　： " + dtIndex_Property.Size + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・アクセス日付： " + dtIndex_Property.Access_Date + vbCrLf
                        dsMsgDialog_Msg = dsMsgDialog_Msg + "・更新日付　　： " + dtIndex_Property.Write_Date + vbCrLf

                End Select
        End Select

        Friend_Property_TextBox.Text = dsMsgDialog_Msg

        ptPonit_Start = New Point(Me.Left, Me.Top)
        ptPonit_Mouse = New Point(ptPonit_Start.X + Friend_Property_TextBox.Left + 264, ptPonit_Start.Y + Friend_Property_TextBox.Top + 125)

        ' The option is in seconds; for example, 5 gives 5000 ms. It must be at least 1, because a
        ' Timer rejects intervals below 1 ms.
        Friend_Property_Timer.Interval = dtOption_Select_40 * 1000
        Friend_Property_Timer.Enabled = True

    End Sub

    Private Sub Friend_Property_Messge_Form_Click(sender As Object, e As EventArgs) Handles Me.Click, Friend_Property_TextBox.Click, Friend_Property_PictureBox.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Friend_Property_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Property_Timer.Tick
        ' Stopping and disposing the timer before closing keeps it from ticking again on a form
        ' that is already closed.
        Friend_Property_Timer.Enabled = False
        Friend_Property_Timer.Stop()
        Friend_Property_Timer.Dispose()
        Me.Close()
        MyBase.Dispose()

    End Sub

End Class
