Option Explicit On
Public Class Friend_Index_047_Form
  ''' <summary>
  ''' One-based position of this form's record in dtIndex, so every access subtracts 1. It is copied
  ''' from dtIndex_Form_047_Entry on Load and again on each Friend_Index_047_Control call. A value
  ''' of 0 would address element -1.
  ''' </summary>
  Private pvIndex_Entry As Integer
  ''' <summary>
  ''' Command letter copied from dtIndex_Form_047_Mode. It decides what Load or
  ''' Friend_Index_047_Control does after the form is repositioned.
  ''' </summary>
  Private pvIndex_Mode As Char
#Region "フォーム　LOAD"
  ''' <summary>
  ''' Reads the shared entry and mode, then takes its colours, position and size from the dtIndex
  ''' record. It builds the buttons through Friend_Image_SetUP and applies the "C" or "O" mode. The
  ''' shared globals must be set before the form is shown.
  ''' </summary>
  Private Sub Friend_Index_047_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    pvIndex_Entry = dtIndex_Form_047_Entry
    pvIndex_Mode = dtIndex_Form_047_Mode

    Me.ForeColor = dtOption_Color_Form_Font
    Me.BackColor = dtOption_Color_Form_Color
    ' The stored geometry goes through CInt, so fractional values round half to even. For example,
    ' 12.5 becomes 12 and 13.5 becomes 14.
    Me.Top = CInt(dtIndex(pvIndex_Entry - 1).Top)
    Me.Left = CInt(dtIndex(pvIndex_Entry - 1).Left)

    Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
    Me.Height = CInt(dtIndex(pvIndex_Entry - 1).Height)

    ' The window title carries the process id held in dtProgram_Process_ID.
    Me.Text = "Friend_of_Filer_Index_047" & "(" & dtProgram_Process_ID & ")"

    ' Runs before the mode switch, so a form collapsed by "C" still has its text, colours and
    ' image ready.
    Call Friend_Image_SetUP()

    ' Only "C" and "O" are handled at load. Any other letter leaves the record's Mode as it was.
    Select Case pvIndex_Mode
      Case "C"
        ' "C" shrinks only the window to 24 pixels and keeps the record's Width. A later "O"
        ' command can therefore restore the full width from the record.
        Me.Width = 24
        dtIndex(pvIndex_Entry - 1).Mode = "C"

      Case "O"
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Select

  End Sub
#End Region
#Region "フォーム　の起動"
  ''' <summary>
  ''' Lets an already loaded form be retargeted and commanded. It re-reads the shared entry and
  ''' mode, re-applies the stored geometry and then acts on the mode letter.
  ''' </summary>
  Public Sub Friend_Index_047_Control()
    'OT0019 ADD START
    pvIndex_Entry = dtIndex_Form_047_Entry
    pvIndex_Mode = dtIndex_Form_047_Mode
    Me.Top = CInt(dtIndex(pvIndex_Entry - 1).Top)
    Me.Left = CInt(dtIndex(pvIndex_Entry - 1).Left)
    Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
    Me.Height = CInt(dtIndex(pvIndex_Entry - 1).Height)
    'OT0019 ADD END
    Select Case pvIndex_Mode
      ' "O" reopens at the stored width, which undoes a 24-pixel "C" collapse, and records the
      ' mode as "O".
      Case "O"
        Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
        dtIndex(pvIndex_Entry - 1).Mode = "O"

      ' "S" only recolours the text button with the selection colours. An "R" command rebuilds it
      ' and brings back the status colours.
      Case "S"
        Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
        Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

      Case "R" 'ADD OT0019
        Call Friend_Image_SetUP()

      ' "P" simulates a click on the image button, which toggles the check mark.
      Case "P"
        Me.Friend_Index_Image_Button.PerformClick()

      ' "G" opens the same context menu that a right-click on the text button opens.
      Case "G"
        Call Friend_Index_Button_MouseDown_Sub_Proc()

      ' "E" marks the record open and then clicks the text button. That runs the open action for
      ' the record and, for most records, requests closing of the index.
      Case "E" 'ADD OT0019
        dtIndex(pvIndex_Entry - 1).Mode = "O"
        Friend_Index_Button.PerformClick() 'OT0085 ADD

      ' After "T" the form is closed and disposed, so this instance cannot be commanded again.
      Case "T"
        Me.Close()
        MyBase.Dispose()

      ' "Q" does nothing beyond the repositioning done above.
      Case "Q"

    End Select
  End Sub
#End Region
#Region "インデックスの作成"
  ''' <summary>
  ''' Builds the fonts, text, colours and image of both buttons from the current dtIndex record.
  ''' Several checks end it early, so later steps only run for records that pass them.
  ''' </summary>
  Private Sub Friend_Image_SetUP()

    Dim FM_Index_Data_Button_Font_Work As System.Drawing.Font = Friend_Index_Button.Font
    Dim FM_Index_Image_Button_Font_Work As System.Drawing.Font = Friend_Index_Image_Button.Font

    ' dtOption_Select_25 picks the bold size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt. Any
    ' other value, for example 5, is reset to 0 in the shared option and 9 pt is used.
    Select Case dtOption_Select_25
      Case 0
        Friend_Index_Button.Font = New System.Drawing.Font(FM_Index_Data_Button_Font_Work.FontFamily, 9, FontStyle.Bold)
      Case 1
        Friend_Index_Button.Font = New System.Drawing.Font(FM_Index_Data_Button_Font_Work.FontFamily, 9.5, FontStyle.Bold)
      Case 2
        Friend_Index_Button.Font = New System.Drawing.Font(FM_Index_Data_Button_Font_Work.FontFamily, 10, FontStyle.Bold)
      Case Else
        dtOption_Select_25 = 0
        Friend_Index_Button.Font = New System.Drawing.Font(FM_Index_Data_Button_Font_Work.FontFamily, 9, FontStyle.Bold)
    End Select

    Friend_Index_Image_Button.Font = New System.Drawing.Font(FM_Index_Image_Button_Font_Work.FontFamily, 7.25)
    ' A replaced font is disposed only if it is neither the form's Font nor still assigned to the
    ' control. A control without its own font returns the parent's Font object, so disposing that
    ' object would affect the form.
    If FM_Index_Data_Button_Font_Work IsNot Me.Font AndAlso FM_Index_Data_Button_Font_Work IsNot Friend_Index_Button.Font Then FM_Index_Data_Button_Font_Work.Dispose()
    If FM_Index_Image_Button_Font_Work IsNot Me.Font AndAlso FM_Index_Image_Button_Font_Work IsNot Friend_Index_Image_Button.Font Then FM_Index_Image_Button_Font_Work.Dispose()

    ' Only records with status "A", "D" or "H" get text, colours and an image. Records with any
    ' other status keep just the fonts set above.
    Select Case dtIndex(pvIndex_Entry - 1).Status
      Case "A", "D", "H"
        'Do Nothing 
      Case Else
        Exit Sub '何もしない
    End Select

    ' Index_Type sets the lines. "F" shows Button_01 only. "S" shows Button_01 and Button_02, plus
    ' Button_04 when Fuka_Line is "Y". "M" and "L" add Button_03 when Comment_Line is "Y" and
    ' Button_04 when Fuka_Line is "Y". For example, "M" with Comment_Line "N" and Fuka_Line "Y"
    ' gives three lines: Button_01, Button_02 and Button_04. Other types keep the existing text.
    Select Case dtIndex(pvIndex_Entry - 1).Index_Type
      Case "F"
        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
      Case "S"
        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                   dtIndex(pvIndex_Entry - 1).Button_02
        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
          Case "N"
          Case "Y"
            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
        End Select
      Case "M"
        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                   dtIndex(pvIndex_Entry - 1).Button_02
        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
          Case "N"
          Case "Y"
            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
        End Select
        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
          Case "N"
          Case "Y"
            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
        End Select
      Case "L"
        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                   dtIndex(pvIndex_Entry - 1).Button_02
        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
          Case "N"
          Case "Y"
            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
        End Select
        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
          Case "N"
          Case "Y"
            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
        End Select
    End Select

    ' For status "A", Color_Mode decides the colours. "N" chooses folder, shortcut or file colours
    ' by ID, and "S" uses the ARGB values stored in the record. "H" and "D" use the fixed hold and
    ' delete colours.
    Select Case dtIndex(pvIndex_Entry - 1).Status
      Case "A"
        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode '"N":Nothing "S":Selecte
          Case "N"
            Select Case dtIndex(pvIndex_Entry - 1).ID
              Case "F"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
              Case "L"
                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
              Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
            End Select

          Case "S"
            ' Color.FromArgb takes alpha, red, green and blue in that order, and throws
            ' ArgumentException for any part outside 0 to 255. For example, 255, 0, 128, 0 gives
            ' an opaque green.
            Friend_Index_Button.BackColor = System.Drawing.Color.FromArgb(
                                           CInt(dtIndex(pvIndex_Entry - 1).Colro_B_A_No),
                                           CInt(dtIndex(pvIndex_Entry - 1).Colro_B_R_No),
                                           CInt(dtIndex(pvIndex_Entry - 1).Colro_B_G_No),
                                           CInt(dtIndex(pvIndex_Entry - 1).Colro_B_B_No))

            Friend_Index_Button.ForeColor = System.Drawing.Color.FromArgb(
                                           CInt(dtIndex(pvIndex_Entry - 1).Colro_F_A_No),
                                           CInt(dtIndex(pvIndex_Entry - 1).Colro_F_R_No),
                                           CInt(dtIndex(pvIndex_Entry - 1).Colro_F_G_No),
                                           CInt(dtIndex(pvIndex_Entry - 1).Colro_F_B_No))
        End Select
      Case "H"
        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
      Case "D"
        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
      Case Else
        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

    End Select

    ' Image_Number is one-based within whichever icon table Image_ID selects below.
    Dim Pvimage_Number As Integer
    Pvimage_Number = dtIndex(pvIndex_Entry - 1).Image_Number

    ' The images take precedence in this order: a checked record shows image 9 of the main form's
    ' list, a deleted record shows image 7, and only then is the record's own icon used.
    Select Case dtIndex(pvIndex_Entry - 1).Check
      Case "C"
        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
        Exit Sub
    End Select

    Select Case dtIndex(pvIndex_Entry - 1).Status
      Case "D"
        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
        Exit Sub
    End Select

    ' "A", "F", "I" and "P" choose the icon table. Any other Image_ID clears the background image.
    Select Case dtIndex(pvIndex_Entry - 1).Image_ID
      Case "A"
        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(Pvimage_Number - 1).Image
      Case "F"
        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(Pvimage_Number - 1).Image
      Case "I"
        Friend_Index_Image_Button.BackgroundImage = dtImage(Pvimage_Number - 1).Image
      Case "P"
        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(Pvimage_Number - 1).Image
      Case Else
        Friend_Index_Image_Button.BackgroundImage = Nothing
    End Select

  End Sub
#End Region
#Region "Mouse Button Click"
  ''' <summary>
  ''' A left click runs the open action for the record.
  ''' </summary>
  Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
    Call Friend_Index_Button_Click_Proc_Menu()
  End Sub
#End Region
#Region "Friend_Index_Button クリック処理"
  ''' <summary>
  ''' Only records with status "A" or "H" are opened. A deleted record shows a message, and other
  ''' statuses do nothing. Every path ends at the close request except a successful dispatch of a
  ''' folder record.
  ''' </summary>
  Private Sub Friend_Index_Button_Click_Proc_Menu()

    Select Case dtIndex(pvIndex_Entry - 1).Status
      Case "A", "H"
        'Do Nothing
      Case "D"
        ' The message is placed level with the form and 100 pixels to its right. CShort throws
        ' OverflowException for coordinates above 32767.
        dtShort_Mag_Top = CShort(Me.Top)
        dtShort_Msg_Left = CShort((Me.Left + 100))
        dtShort_Msg_Width = 300
        dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                       "削除されたショートカットです。"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        GoTo Friend_Index_Button_Click_Proc_Menu_Skip
      Case Else
        GoTo Friend_Index_Button_Click_Proc_Menu_Skip
    End Select

    ' A folder record is handed to the main form's drop handler through the dtDrop globals (status
    ' "N", mode "P", entry 1) and added to the history. The method then returns without requesting
    ' the close.
    Select Case dtIndex(pvIndex_Entry - 1).ID
      Case "F"
        dtDrop_Index_Status = "N"
        dtDrop_Index_Mode = "P"
        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
        dtDrop_Index_Entry = 1
        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
        Call Friend_Module_History_Data_Update()
        Exit Sub

      ' Process.Start opens the path through the shell. The history entry is recorded only when
      ' the start does not throw.
      Case "L"
        Try
          System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
          dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
          Call Friend_Module_History_Data_Update()
        Catch ex As Exception
          dtShort_Mag_Top = CShort(Me.Top)
          dtShort_Msg_Left = CShort((Me.Left + 100))
          dtShort_Msg_Width = 350
          dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                         "登録されたショートカットにアクセスできません。"
          Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Try

      ' With Image_ID "P", the program at the one-based dtParg_Icon entry opens the item.
      ' Otherwise EXPLORER.EXE does. The surrounding quotes keep a path such as C:\My Docs\a.txt
      ' as a single argument.
      Case "D"
        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
          Case "P"
            dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
            Try
              System.Diagnostics.Process.Start(
                                           dtParg_Icon(dtParg_Icon_Entry - 1).Path,
                                           """" & dtIndex(pvIndex_Entry - 1).Path & """")
              dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
              Call Friend_Module_History_Data_Update()
            Catch ex As Exception
              dtShort_Mag_Top = CShort(Me.Top)
              dtShort_Msg_Left = CShort((Me.Left + 100))
              dtShort_Msg_Width = 350
              dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                             "登録されたファイルにアクセスできません。"
              Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End Try
          Case Else
            Try
              System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
              dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
              Call Friend_Module_History_Data_Update()
            Catch ex As Exception
              dtShort_Mag_Top = CShort(Me.Top)
              dtShort_Msg_Left = CShort((Me.Left + 100))
              dtShort_Msg_Width = 350
              dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                             "登録されたファイルにアクセスできません。"
              Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End Try
        End Select
    End Select

' Reached by the deleted and other-status branches and after the "L" and "D" dispatches, so those
' paths all ask the main form to close the index.
Friend_Index_Button_Click_Proc_Menu_Skip:
    Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
  End Sub
#End Region
#Region "Friend_Index_Image_Button チェック"
  ''' <summary>
  ''' Toggles the check between "C" and a single space. It copies the value into the
  ''' dtFolder_Data_Dmy row at the record's one-based Folder_Entry and rebuilds the buttons, so the
  ''' check image appears or disappears.
  ''' </summary>
  Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

    If dtIndex(pvIndex_Entry - 1).Check = "C" Then
      dtIndex(pvIndex_Entry - 1).Check = " "
    Else
      dtIndex(pvIndex_Entry - 1).Check = "C"
    End If

    Dim IX_Entry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry
    dtFolder_Data_Dmy(IX_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

    Call Friend_Image_SetUP()
  End Sub
#End Region
#Region "Friend_Index_Image_Button マウスダウン"
  ''' <summary>
  ''' A right click on the image button is passed to the main form's
  ''' Friend_Main_Public_Sub_Left_Button_Proc_Sub. Other buttons are ignored.
  ''' </summary>
  Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
    If e.Button = MouseButtons.Right Then
      Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
    Else
      Exit Sub
    End If
  End Sub
#End Region
#Region "Friend_Index_Button マウスダウン"
  ''' <summary>
  ''' A right click on the text button opens the context menu. Other buttons are ignored.
  ''' </summary>
  Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
    If e.Button = MouseButtons.Right Then
      Call Friend_Index_Button_MouseDown_Sub_Proc()
    Else
      Exit Sub
    End If
  End Sub
#End Region
#Region "マウスアクション　ダウンサブルーチン"
  ''' <summary>
  ''' Builds a context menu for the record's dtFolder_Data_Dmy row and shows Friend_Left_Menu_Form
  ''' modally. It maps the choice to a request word in dtFile_Call_Reqest and then carries out that
  ''' request.
  ''' </summary>
  Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

    Dim proc_start As New System.Diagnostics.ProcessStartInfo

    ' Starts empty, so an ID other than "P" or "F", or a file-menu choice of 0 or 1, reaches no
    ' action below.
    dtFile_Call_Reqest = ""
    dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
    dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID

    dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
    Select Case dtFile_Call_Index_ID
      Case "P"
        Dim pvSelect_Menu_Entry As Integer

        ' The count passed to the menu form is 8 when drCooperation_Entry is positive after this
        ' registry read, and 7 otherwise.
        Call Friend_Module_Registry_Sub_Cooperation_Input()

        If drCooperation_Entry > 0 Then
          dtLeft_Form_Req_Menu_Entry = 8
        Else
          dtLeft_Form_Req_Menu_Entry = 7
        End If

        dtLeft_Form_Title = "インデックス右クリックメニュー"
        dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
        dtLeft_Form_Menu(1) = "・新たなファィラーで開く　"
        dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く　"
        dtLeft_Form_Menu(3) = "・フォルダの削除　"
        dtLeft_Form_Menu(4) = "・フォルダのコピー　"
        dtLeft_Form_Menu(5) = "・フォルダのリネーム　"
        dtLeft_Form_Menu(6) = "・フォルダの切り取り　"
        dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け　"

        dtLeft_Form_Req_Top = CShort(Me.Top)
        dtLeft_Form_Req_Left = CShort(Me.Left + 250)
        Friend_Left_Menu_Form.ShowDialog()

        ' A choice outside 0 to 8 leaves "Skip", which matches none of the action cases.
        dtFile_Call_Reqest = "Skip"

        ' Choice n corresponds to dtLeft_Form_Menu(n - 1), and 0 or 1 means close. For example,
        ' choice 4 is the folder-delete entry dtLeft_Form_Menu(3) and becomes "Delete".
        pvSelect_Menu_Entry = CInt(dtLeft_Form_Select)

        Select Case pvSelect_Menu_Entry
          Case 0, 1
            GoTo Friend_Index_Button_MouseDown_Sub_Proc_SKIP
          Case 2
            dtFile_Call_Reqest = "New Filer"
            GoTo Friend_Index_Button_MouseDown_Sub_Proc_SKIP
          Case 3
            dtFile_Call_Reqest = "Goto Filer"
            GoTo Friend_Index_Button_MouseDown_Sub_Proc_SKIP
          Case 4
            dtFile_Call_Reqest = "Delete"
            dtFile_Call_Reqest_Msg = "(ファイルの削除)"
            GoTo Friend_Index_Button_MouseDown_Sub_Proc_SKIP
          Case 5
            dtFile_Call_Reqest = "Copy"
            dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
            GoTo Friend_Index_Button_MouseDown_Sub_Proc_SKIP
          Case 6
            dtFile_Call_Reqest = "ReName"
            dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
            GoTo Friend_Index_Button_MouseDown_Sub_Proc_SKIP
          Case 7
            dtFile_Call_Reqest = "Cut"
            dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
            GoTo Friend_Index_Button_MouseDown_Sub_Proc_SKIP
          Case 8
            dtFile_Call_Reqest = "Paste"
            dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
            GoTo Friend_Index_Button_MouseDown_Sub_Proc_SKIP
        End Select
      Case "F"
        ' The file menu has five entries: choices 2 to 5 map to Delete, Copy, ReName and Cut.
        ' There is no Paste entry.
        dtLeft_Form_Req_Menu_Entry = 5
        dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
        dtLeft_Form_Menu(1) = "・ファイルの削除　"
        dtLeft_Form_Menu(2) = "・ファイルのコピー　"
        dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
        dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

        dtLeft_Form_Req_Top = CShort(Me.Top)
        dtLeft_Form_Req_Left = CShort(Me.Left + 250)
        Friend_Left_Menu_Form.ShowDialog()

        Select Case dtLeft_Form_Select
          Case 2
            dtFile_Call_Reqest = "Delete"
            dtFile_Call_Reqest_Msg = "(ファイルの削除)"
          Case 3
            dtFile_Call_Reqest = "Copy"
            dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
          Case 4
            dtFile_Call_Reqest = "ReName"
            dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
          Case 5
            dtFile_Call_Reqest = "Cut"
            dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
          Case 0, 1
        End Select
      Case Else

    End Select

Friend_Index_Button_MouseDown_Sub_Proc_SKIP:

    Select Case dtFile_Call_Reqest
      Case "New Filer"
        ' The folder path is saved to dtOption_Folder_02 and the registry before a new
        ' Friend_of_Filer.exe starts from dcProgram_Home_Dir with the arguments "2 REG".
        dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
        Call Friend_Module_Registry_Sub_Folder_Save()

        proc_start.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
        proc_start.Arguments = "2" & " " & "REG"

        Try
          System.Diagnostics.Process.Start(proc_start)

        Catch ex As Exception
          dtShort_Mag_Top = CShort(Me.Top)
          dtShort_Msg_Left = CShort((Me.Left + 100))
          dtShort_Msg_Width = 350
          dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                         "登録されたフォルダにアクセスできません。"
          Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Try

      ' This opens the index record's Path in Explorer, while "New Filer" uses the path from the
      ' dtFolder_Data_Dmy row.
      Case "Goto Filer"
        Try
          System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
        Catch ex As Exception
          dtShort_Mag_Top = CShort(Me.Top)
          dtShort_Msg_Left = CShort((Me.Left + 100))
          dtShort_Msg_Width = 350
          dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                         "登録されたフォルダにアクセスできません。"
          Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Try

      Case "Delete", "Copy", "ReName", "Cut", "Paste"
        Select Case dtFile_Call_Reqest
          Case "ReName"
            ' The index geometry is copied for Friend_Menu_ReName_Form. An empty new name after
            ' the dialog cancels: the request is set to "SKIP" and the method returns before any
            ' file access.
            dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
            dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
            dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
            dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

            Friend_Menu_ReName_Form.ShowDialog()

            If dtFile_ReName_File_Name = "" Then
              dtFile_Call_Reqest = "SKIP"
              Exit Sub
            End If
          Case "Paste"
            ' Pasting targets the folder row's own path.
            dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
          Case Else
        End Select

        ' The file operation runs in a modal form. Only a dtFile_IO_Status of "N" shows the
        ' completion message.
        Friend_File_Access_Form.ShowDialog()

        If dtFile_IO_Status = "N" Then
          dtShort_Mag_Top = CShort(Me.Top)
          dtShort_Msg_Left = CShort((Me.Left + 100))
          dtShort_Msg_Width = 350
          dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                         "リクエストを実行しました。"
          Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

        ' After Delete, ReName or Paste, the main form's drop handler is called with
        ' dtFolder_Call_Path (status "N", mode "P", entry 1). Copy and Cut do not call it.
        Select Case dtFile_Call_Reqest
          Case "Copy", "Cut", "SKIP"
            'Do Nothing
          Case Else
            dtDrop_Index_Status = "N"
            dtDrop_Index_Mode = "P"
            dtDrop_Index_Path = dtFolder_Call_Path
            dtDrop_Index_Entry = 1
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
        End Select

      Case Else
    End Select
  End Sub
#End Region
End Class
