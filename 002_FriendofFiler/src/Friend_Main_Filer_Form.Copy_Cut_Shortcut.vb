' Handles copying and cutting checked index entries, collapsing and restoring the filer window
' from its title button, and a shortcut mode for stepping through the index list. Each operation
' works through shared fields. Request codes such as dtFolder_Control_Reqest, dtFile_Call_Reqest
' and dtFolder_Form_Filer_Index_Request are set before calling the routine that reads them, and
' results come back in fields such as dtFile_IO_Status. Copy, cut and the title button first close
' the folder and index forms with the "T" request, and messages are shown by filling the dtShort_*
' position, width and text fields before calling a message routine. Shortcut mode switches
' dtFolder_Form_Filer_Mode between "Close" and "Start", and its move and action routines act on
' dtFolder_Form_Filer_Index_Entry within dtFolder_Index_Start_Entry to dtFolder_Index_Ended_Entry.
Partial Public Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts the checked entries of dtFolder_Data_Dmy and opens Friend_File_Access_Form modally
    ''' with request "Copy" and index ID "A" only when the count is between 1 and 20; above 20 or
    ''' zero, only a message is shown.
    ''' </summary>
    Private Sub Friend_Main_Index_Check_File_Copy_Sub()

        ' The "T" request must be set before Friend_Main_Folder_Index_Form_Term, which reads it
        ' from the shared field.
        dtFolder_Control_Reqest = "T"
        Friend_Main_Folder_Index_Form_Term()

        If dtFolder_Data_Ended_Entry > 0 Then

            dtFolder_Data_Check_Entry = 0

            ' Entries are 1-based while the array is 0-based, so entry n reads element n-1; for 5
            ' entries with the 2nd and 4th marked "C", the count ends at 2.
            For dtFolder_Proc_Entry = 1 To dtFolder_Data_Ended_Entry Step 1
                If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                    dtFolder_Data_Check_Entry = dtFolder_Data_Check_Entry + 1
                End If
            Next dtFolder_Proc_Entry

            ' The test is strictly greater than 20, so exactly 20 checked entries still reach the
            ' dialog.
            If dtFolder_Data_Check_Entry > 20 Then
                ' Places the message just below this form and to the right of the image panel.
                dtShort_Mag_Top = Me.Top + Me.Height
                dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
                dtShort_Msg_Width = 350
                dtShort_Mag = "*W チェック済インデックスのコピー" + vbCrLf _
                            + "20エントリ以上はコピーできません。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            ElseIf dtFolder_Data_Check_Entry > 0 Then
                dtFile_Call_Index_ID = "A"
                dtFile_Call_Reqest = "Copy"
                ' ShowDialog blocks until the access form closes, so the dtFile_IO_Status read
                ' below is the value that form left behind.
                Friend_File_Access_Form.ShowDialog()

                dtFile_Call_Reqest = "Cut"

                ' Only status "N" shows the prompt asking the user to choose a paste folder; other
                ' statuses show nothing here.
                If dtFile_IO_Status = "N" Then

                    dtShort_Mag_Top = Me.Top + Me.Height
                    dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
                    dtShort_Msg_Width = 300
                    dtShort_Mag = "*I チェック済インデックス情報のコピー" + vbCrLf _
                                + "インデックス情報の貼り付けフォルダを選択して下さい。"

                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

            Else
                dtShort_Mag_Top = Me.Top + Me.Height
                dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
                dtShort_Msg_Width = 400
                dtShort_Mag = "*W チェック済インデックスのコピー" + dtFile_IO_Error + vbCrLf _
                            + "チェックされたインデックスがありません。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End If

            ' Redraws the index images whichever branch ran, since the folder and index forms were
            ' closed at the start.
            Call Friend_Main_Index_Form_Image_Data_Setup()

        Else
            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
            dtShort_Msg_Width = 400
            dtShort_Mag = "*W チェック済インデックスのコピー" + dtFile_IO_Error + vbCrLf _
                        + "フォルダ配下にフォルダ、ファイルがありません。"

            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the copy routine but with request "Cut": 1 to 20 checked entries open the
    ''' access form, otherwise a message is shown.
    ''' </summary>
    Private Sub Friend_Main_Index_Check_File_Cut_Sub()

        dtFolder_Control_Reqest = "T"
        Friend_Main_Folder_Index_Form_Term()

        If dtFolder_Data_Ended_Entry > 0 Then

            dtFolder_Data_Check_Entry = 0

            For dtFolder_Proc_Entry = 1 To dtFolder_Data_Ended_Entry Step 1
                If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                    dtFolder_Data_Check_Entry = dtFolder_Data_Check_Entry + 1
                End If
            Next dtFolder_Proc_Entry

            If dtFolder_Data_Check_Entry > 20 Then
                dtShort_Mag_Top = Me.Top + Me.Height
                dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
                dtShort_Msg_Width = 350
                dtShort_Mag = "*W チェック済インデックスの切り取り" + vbCrLf _
                            + "20エントリ以上は切り取りできません。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            ElseIf dtFolder_Data_Check_Entry > 0 Then
                dtFile_Call_Index_ID = "A"
                dtFile_Call_Reqest = "Cut"
                ' Modal call; dtFile_IO_Status is read only after the access form has closed.
                Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then

                    dtShort_Mag_Top = Me.Top + Me.Height
                    dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
                    dtShort_Msg_Width = 400
                    dtShort_Mag = "*I チェック済インデックス情報の切り取り" + vbCrLf _
                                + "インデックス情報の貼り付けフォルダを選択して下さい。"

                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

            Else
                dtShort_Mag_Top = Me.Top + Me.Height
                dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
                dtShort_Msg_Width = 400
                dtShort_Mag = "*W チェック済インデックスの切り取り" + dtFile_IO_Error + vbCrLf _
                            + "チェックされたインデックスがありません。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End If

            ' Rebuilds the index images on every path that had entries.
            Call Friend_Main_Index_Form_Image_Data_Setup()

        Else
            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
            dtShort_Msg_Width = 400
            dtShort_Mag = "*W チェック済インデックスのコピー" + vbCrLf _
                        + "フォルダ配下にフォルダ、ファイルがありません。"

            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

    ''' <summary>
    ''' Handles mouse-down on both the form and the title button; only in open mode "O" does it
    ''' close the child forms and remember the press point.
    ''' </summary>
    Private Sub Friend_Filer_Title_Button_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Friend_Filer_Title_Button.MouseDown

        If Friend_Filer_Title_Button_Mode = "O" Then
            dtFolder_Control_Reqest = "T"
            Friend_Main_Folder_Index_Form_Term()

            ' Masks the button flags so the left button is recognised even when pressed together
            ' with another.
            If ((e.Button And MouseButtons.Left) = MouseButtons.Left) Then
                Friend_Filer_Title_Button_Point = New Point(e.X, e.Y)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the window between collapsed "C" and open "O", and sets the filer mode to "Close"
    ''' in both cases, which takes shortcut mode back to its off state.
    ''' </summary>
    Private Sub Friend_Filer_Title_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Filer_Title_Button.Click

        dtFolder_Form_Filer_Mode = "Close"

        If Friend_Filer_Title_Button_Mode = "O" Then
            Friend_Filer_Title_Button_Mode = "C"

            dtFolder_Control_Reqest = "T"
            Friend_Main_Folder_Index_Form_Term()

            ' Stacks collapsed windows by process number against the right screen edge; with
            ' height 30 and process 3, the top is 200 + 90 - 30 = 260.
            Me.Top = 200 + dtFolder_Form_Height * dtProgram_Process - dtFolder_Form_Height
            Me.Left = dcWindows_Max_Width - dtFolder_Form_Image_Width

        ElseIf Friend_Filer_Title_Button_Mode = "C" Then
            dtFolder_Control_Reqest = "T"
            Friend_Main_Folder_Index_Form_Term()

            Friend_Filer_Title_Button_Mode = "O"
            ' Restores the saved position with a fixed width of 540, then places the folder form
            ' below this form and the index form below the folder form, 12 pixels further right.
            dtFolder_Form_Width = 540
            Me.Top = dtFolder_Form_Top
            Me.Left = dtFolder_Form_Left
            Me.Width = dtFolder_Form_Width
            Me.Height = dtFolder_Form_Height

            dtFolder_Folder_Top = Me.Top + dtFolder_Form_Height
            dtFolder_Folder_Left = Me.Left
            dtFolder_Index_Top = dtFolder_Folder_Top + dtFolder_Folder_Height
            dtFolder_Index_Left = dtFolder_Folder_Left + 12

            ' Rebuilds the page table before page 1's folder ranges are read from dtPage(0).
            Call Friend_Module_Index_Page()

            If dtFolder_Data_Ended_Entry > 0 Then
                dtPage_Proc_Entry = 1

                dtFolder_Start_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry
                dtFolder_Ended_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry
                dtFolder_Stock_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry

                Call Friend_Main_Index_Form_Image_Data_Setup()
                Friend_Filer_Sort_Button.Enabled = True

            Else
                ' With no entries, all range fields are zeroed and sorting is disabled, so later
                ' code sees an empty list.
                dtPage_Proc_Entry = 0

                dtFolder_Start_Folder_Entry = 0
                dtFolder_Ended_Folder_Entry = 0
                dtFolder_Stock_Folder_Entry = 0
                dtFolder_Index_Start_Entry = 0
                dtFolder_Index_Ended_Entry = 0

                Friend_Filer_Sort_Button.Enabled = False
            End If

            ' Opening uses the "O" request, mirroring the "T" used to close.
            dtFolder_Control_Reqest = "O"
            Friend_Main_Folder_Index_Form_Open()

        End If

        ' Turning TopMost on and straight off brings the form to the front without leaving it
        ' pinned above other windows.
        Me.TopMost = True
        Me.TopMost = False
    End Sub

    Private Sub Friend_Filer_Folder_Button_Clock_Proc()

        Friend_Folder_Form.Friend_Folder_Button_Clock_Proc()
    End Sub

    ''' <summary>
    ''' Toggles shortcut mode: with no entries only a warning is shown; from "Close" it opens the
    ''' forms and selects entry 1 with request "S"; from "Start" it sends "R" for the current entry
    ''' and returns to "Close".
    ''' </summary>
    Private Sub Friend_Shortcut_Index_Proc_Start()

        If dtFolder_Data_Ended_Entry <= 0 Then
            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W インデックスのショートカットモード" + vbCrLf _
                        + "有効なインデックスが登録されてません。"

            Friend_Main_Short_Msg()

        ElseIf dtFolder_Form_Filer_Mode = "Close" Then
            dtFolder_Form_Filer_Mode = "Start"

            dtFolder_Control_Reqest = "O"
            Call Friend_Main_Folder_Index_Form_Open()

            dtFolder_Form_Filer_Index_Entry = 1
            dtFolder_Form_Filer_Index_Request = "S"
            Friend_Shortcut_Index_Proc_Request()

            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I インデックスのショートカットモード" + vbCrLf _
                        + "先頭インデックスを選択しました。"

            Call Friend_Main_Short_Msg()

        ElseIf dtFolder_Form_Filer_Mode = "Start" Then
            dtFolder_Form_Filer_Index_Request = "R"
            Friend_Shortcut_Index_Proc_Request()
            dtFolder_Form_Filer_Mode = "Close"

            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I インデックスのショートカットモード" + vbCrLf _
                        + "インデックス操作を終了しました。"

            Call Friend_Main_Short_Msg()
        End If
    End Sub

    ''' <summary>
    ''' Moves the selection up one entry: "R" is sent for the current entry before the number
    ''' changes, and "S" for the new one. At the first entry only a message appears, and an entry
    ''' below the start does nothing.
    ''' </summary>
    Private Sub Friend_Shortcut_Index_Proc_Up()

        If dtFolder_Index_Start_Entry < dtFolder_Form_Filer_Index_Entry Then
            dtFolder_Form_Filer_Index_Request = "R"
            Friend_Shortcut_Index_Proc_Request()

            dtFolder_Form_Filer_Index_Entry = dtFolder_Form_Filer_Index_Entry - 1
            dtFolder_Form_Filer_Index_Request = "S"
            Friend_Shortcut_Index_Proc_Request()

        ElseIf dtFolder_Index_Start_Entry = dtFolder_Form_Filer_Index_Entry Then
            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W インデックスのショートカットモード" + vbCrLf _
                        + "先頭インデックスを操作してます。"

            Call Friend_Main_Short_Msg()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the up move against dtFolder_Index_Ended_Entry; with an end of 10 and entry 9, the
    ''' selection moves to 10, and at 10 only a message is shown.
    ''' </summary>
    Private Sub Friend_Shortcut_Index_Proc_Down()

        If dtFolder_Index_Ended_Entry > dtFolder_Form_Filer_Index_Entry Then
            dtFolder_Form_Filer_Index_Request = "R"
            Friend_Shortcut_Index_Proc_Request()

            dtFolder_Form_Filer_Index_Entry = dtFolder_Form_Filer_Index_Entry + 1
            dtFolder_Form_Filer_Index_Request = "S"
            Friend_Shortcut_Index_Proc_Request()

        ElseIf dtFolder_Index_Ended_Entry = dtFolder_Form_Filer_Index_Entry Then
            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W インデックスのショートカットモード" + vbCrLf _
                        + "最終インデックスを操作してます。"

            Call Friend_Main_Short_Msg()
        End If
    End Sub

    ''' <summary>
    ''' Sends request "G" only when the current entry lies within the index range, and otherwise
    ''' does nothing.
    ''' </summary>
    Private Sub Friend_Shortcut_Index_Proc_Right()

        If dtFolder_Index_Start_Entry <= dtFolder_Form_Filer_Index_Entry _
            And dtFolder_Index_Ended_Entry >= dtFolder_Form_Filer_Index_Entry Then
            dtFolder_Form_Filer_Index_Request = "G"
            Friend_Shortcut_Index_Proc_Request()

        End If
    End Sub

    Private Sub Friend_Shortcut_Index_Proc_Left()

        If dtFolder_Index_Start_Entry <= dtFolder_Form_Filer_Index_Entry _
            And dtFolder_Index_Ended_Entry >= dtFolder_Form_Filer_Index_Entry Then

            ' Reads the check flag before sending "P" and picks the message by that earlier state:
            ' "C" reports the check as removed, and anything else reports it as set.
            Select Case dtIndex(dtFolder_Form_Filer_Index_Entry - 1).Check
                Case "C"
                    dtFolder_Form_Filer_Index_Request = "P"
                    Friend_Shortcut_Index_Proc_Request()

                    dtShort_Mag_Top = Me.Top + Me.Height
                    dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックスのショートカットモード" + vbCrLf _
                                + "選択インデックスをチェック解除しました。"
                    Call Friend_Main_Short_Msg()

                Case Else
                    dtFolder_Form_Filer_Index_Request = "P"
                    Friend_Shortcut_Index_Proc_Request()

                    dtShort_Mag_Top = Me.Top + Me.Height
                    dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックスのショートカットモード" + vbCrLf _
                                + "選択インデックスをチェックしました。"

                    Call Friend_Main_Short_Msg()

            End Select

            ' Sends "S" again after the "P" request so the current entry stays selected.
            dtFolder_Form_Filer_Index_Request = "S"
            Friend_Shortcut_Index_Proc_Request()
        End If
    End Sub

    ''' <summary>
    ''' Sends request "E" only for an entry within range, then reports that the selected index was
    ''' launched.
    ''' </summary>
    Private Sub Friend_Shortcut_Index_Proc_Enter()

        If dtFolder_Index_Start_Entry <= dtFolder_Form_Filer_Index_Entry _
            And dtFolder_Index_Ended_Entry >= dtFolder_Form_Filer_Index_Entry Then
            dtFolder_Form_Filer_Index_Request = "E"
            Friend_Shortcut_Index_Proc_Request()

            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left + Friend_Filer_Image_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I インデックスのショートカットモード" + vbCrLf _
                        + "選択インデックスを起動しました。"

            Call Friend_Main_Short_Msg()
        End If
    End Sub

End Class
