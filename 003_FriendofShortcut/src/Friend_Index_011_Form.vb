''' <summary>
''' Shows one entry of the shared dtIndex array as a tab with a text button and a small image
''' button, and acts on it according to dtIndex_Form_Proc_Mode: "Menu" launches the entry and
''' "Mente" edits it. Load and the public Friend_Index_011_Control read the tab's geometry and a
''' one-letter command from shared globals. Both rely on Friend_Image_SetUP to paint the text,
''' colors and icon. The tab is either open at the stored width or collapsed to 24 pixels, and the
''' record's Mode ("O" or "C") tracks which. Warnings go through the dtShort_Msg_* globals to
''' Friend_Short_Msg_Form, and dropped paths become a new record one timer tick after the drop.
''' </summary>
Public Class Friend_Index_011_Form
  ''' <summary>
  ''' One-based slot of this form in dtButton_Index. Load subtracts one, so 11 reads
  ''' dtButton_Index(10).
  ''' </summary>
  Private ptButton_Entry As Short = 11
  ''' <summary>
  ''' Holds the button-text record from dtButton_Index. Friend_Image_SetUP reads Button_01 to
  ''' Button_04 from it, and a confirmed edit dialog replaces it.
  ''' </summary>
  Private ptButton_Index As Friend_Module_Table.Dummy_Button

  ''' <summary>
  ''' Sets geometry from the record first and builds the face before the mode switch, because the
  ''' switch may narrow the width to 24. Statuses other than "Z" and "N" always start open.
  ''' </summary>
  Private Sub Friend_Index_011_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.ForeColor = dtOption_Color_Form_Font
    Me.BackColor = dtOption_Color_Form_Color
    ' dtIndex_Form_011_Entry is one-based, so every access subtracts one. An entry of 0 would
    ' index -1 and throw.
    Me.Top = dtIndex(dtIndex_Form_011_Entry - 1).Top
    Me.Left = dtIndex(dtIndex_Form_011_Entry - 1).Left
    Me.Width = dtIndex(dtIndex_Form_011_Entry - 1).Width
    Me.Height = dtIndex(dtIndex_Form_011_Entry - 1).Height
    Me.Text = "Friend of Shortcut_Index_011_Proc"
    ' This must come before Friend_Image_SetUP, which builds the button text from ptButton_Index.
    ptButton_Index = dtButton_Index(ptButton_Entry - 1)
    Call Friend_Image_SetUP()

    ' Example: mode "O", status "N", proc mode "Mente" allows drops and keeps the stored width
    ' with Mode "O".
    Select Case dtIndex_Form_011_Mode
      Case "O"
        Select Case dtIndex(dtIndex_Form_011_Entry - 1).Status
          Case "Z", "N"
            Select Case dtIndex_Form_Proc_Mode
              Case "Menu"
                ' In Menu mode an unused entry never accepts drops. Option 49 decides whether it
                ' starts open (0) or collapsed to 24 pixels (1), and any other value leaves Mode
                ' unchanged.
                Friend_Index_Button.AllowDrop = False
                Select Case dtOption_Select_49
                  Case 0
                    dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
                  Case 1
                    Me.Width = 24
                    dtIndex(dtIndex_Form_011_Entry - 1).Mode = "C"
                End Select
              Case "Mente"
                ' Only status "N" accepts drops in Mente mode. "Z" shares the unused display but
                ' refuses them.
                If dtIndex(dtIndex_Form_011_Entry - 1).Status = "N" Then
                  Friend_Index_Button.AllowDrop = True
                Else
                  Friend_Index_Button.AllowDrop = False
                End If
                dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
            End Select
          Case Else
            dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
        End Select
      ' Collapsing narrows the form to 24 pixels, and Mode records this so the image-button click
      ' and MouseEnter know to reopen it.
      Case "C"
        Me.Width = 24
        dtIndex(dtIndex_Form_011_Entry - 1).Mode = "C"
    End Select

  End Sub

  ''' <summary>
  ''' Other forms set dtIndex_Form_011_Mode as a command and then call this. Every command first
  ''' restores the stored geometry, then its case returns at once.
  ''' </summary>
  Public Sub Friend_Index_011_Control()
    Me.Top = dtIndex(dtIndex_Form_011_Entry - 1).Top
    Me.Left = dtIndex(dtIndex_Form_011_Entry - 1).Left
    Me.Width = dtIndex(dtIndex_Form_011_Entry - 1).Width
    Me.Height = dtIndex(dtIndex_Form_011_Entry - 1).Height
    Select Case dtIndex_Form_011_Mode
      Case "O"
        Me.Width = dtIndex(dtIndex_Form_011_Entry - 1).Width
        Select Case dtIndex(dtIndex_Form_011_Entry - 1).Status
          Case "Z", "N"
            ' AllowDrop is set from the status, then Menu mode overrides it to False. Drops
            ' therefore stay enabled only for Mente mode with status "N".
            If dtIndex(dtIndex_Form_011_Entry - 1).Status = "N" Then
              Friend_Index_Button.AllowDrop = True
            Else
              Friend_Index_Button.AllowDrop = False
            End If
            Select Case dtIndex_Form_Proc_Mode
              Case "Menu"
                Friend_Index_Button.AllowDrop = False
                Select Case dtOption_Select_49
                  Case 0
                    dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
                  Case 1
                    Me.Width = 24
                    dtIndex(dtIndex_Form_011_Entry - 1).Mode = "C"
                End Select
              Case "Mente"
                dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
            End Select
          Case Else
            dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
        End Select
        Return
      ' Marks the tab as selected. These colors stay until Friend_Image_SetUP assigns new ones,
      ' for example through command "R".
      Case "S"
        Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
        Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
        Return
      Case "R"
        Call Friend_Image_SetUP()
        Return
      Case "C"
        Me.Width = 24
        dtIndex(dtIndex_Form_011_Entry - 1).Mode = "C"
        Return
      ' Runs the same Click handler a user click would, with the tab first marked open.
      Case "E"
        dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
        Friend_Index_Button.PerformClick()
        Return
      ' Mode "T" is written to the record before the form closes, so it survives the form.
      Case "T"
        dtIndex(dtIndex_Form_011_Entry - 1).Mode = "T"
        Me.Close()
        Me.Dispose()
        Return
      ' These commands do nothing beyond the geometry reset above.
      Case "P", "Q"
        Return
    End Select
  End Sub

  ''' <summary>
  ''' Rebuilds fonts, text, colors and icon from the current record. It is called on load, on
  ''' command "R" and after a Mente check toggle.
  ''' </summary>
  Private Sub Friend_Image_SetUP()
    Dim ptIndex_Entry As Integer
    Dim ptColor_Entry As Integer

    ' The old fonts are kept so they can be disposed once replaced. The IsNot test keeps a font
    ' that is still assigned from being disposed.
    Dim Friend_Index_Button_Font As Font = Friend_Index_Button.Font
    Dim Friend_Index_Image_Button_Font As Font = Friend_Index_Image_Button.Font

    Select Case dtOption_Select_25
      Case 0
        Friend_Index_Button.Font = New Font(Friend_Index_Button_Font.FontFamily, 9, FontStyle.Bold)
      Case 1
        Friend_Index_Button.Font = New Font(Friend_Index_Button_Font.FontFamily, 9.5, FontStyle.Bold)
      Case 2
        Friend_Index_Button.Font = New Font(Friend_Index_Button_Font.FontFamily, 10, FontStyle.Bold)
      Case Else
        ' A value outside 0 to 2 is written back as 0, so later reads of the option see the
        ' corrected value too.
        dtOption_Select_25 = 0
        Friend_Index_Button.Font = New Font(Friend_Index_Button_Font.FontFamily, 9, FontStyle.Bold)
    End Select

    ' The image button always gets a 5.25-point font of its current family.
    Friend_Index_Image_Button.Font = New Font(Friend_Index_Image_Button_Font.FontFamily, 5.25)
    If Friend_Index_Button_Font IsNot Friend_Index_Button.Font Then Friend_Index_Button_Font.Dispose()
    If Friend_Index_Image_Button_Font IsNot Friend_Index_Image_Button.Font Then Friend_Index_Image_Button_Font.Dispose()
    ' Statuses "A", "D" and "H" build the tab from ptButton_Index. "N" and "Z" use the
    ' dtIndex_Not_Use placeholder, and any other status leaves text and colors as they were.
    Select Case dtIndex(dtIndex_Form_011_Entry - 1).Status
      Case "A", "D", "H"
        Select Case dtIndex(dtIndex_Form_011_Entry - 1).Index_Type
          Case "S"
            Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
          Case "M"
            Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Fuka_Line
              Case "N"
                Select Case dtIndex(dtIndex_Form_011_Entry - 1).Comment_Line
                  Case "N"
                  Case "Y"
                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                End Select
              Case "Y"
                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
            End Select
          Case "L"
            Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Fuka_Line
              Case "N"
              Case "Y"
                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
            End Select
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Comment_Line
              Case "N"
              Case "Y"
                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
            End Select
          Case "X"
            Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Fuka_Line
              Case "N"
              Case "Y"
                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
            End Select
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Comment_Line
              Case "N"
              Case "Y"
                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
            End Select
        End Select
        Select Case dtIndex(dtIndex_Form_011_Entry - 1).Status
          Case "A"
            ' Color_Mode "N" chooses option colors by ID. "S" reads one-based dtIndex_Color
            ' palette entries, where 0 keeps the current color; Color_B_No 3, for example, reads
            ' dtIndex_Color(2) as an ARGB value. Any other Color_Mode keeps both colors.
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Color_Mode
              Case "N"
                Select Case dtIndex(dtIndex_Form_011_Entry - 1).ID
                  Case "W", "F"
                    Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                    Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                  Case "C", "L", "U"
                    Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                    Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                  Case Else
                    Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                    Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                End Select
              Case "S"
                If dtIndex(dtIndex_Form_011_Entry - 1).Color_B_No > 0 Then
                  ptColor_Entry = dtIndex(dtIndex_Form_011_Entry - 1).Color_B_No
                  Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_Entry - 1).Color_A_No, dtIndex_Color(ptColor_Entry - 1).Color_R_No, dtIndex_Color(ptColor_Entry - 1).Color_G_No, dtIndex_Color(ptColor_Entry - 1).Color_B_No)
                End If
                If dtIndex(dtIndex_Form_011_Entry - 1).Color_F_No > 0 Then
                  ptColor_Entry = dtIndex(dtIndex_Form_011_Entry - 1).Color_F_No
                  Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_Entry - 1).Color_A_No, dtIndex_Color(ptColor_Entry - 1).Color_R_No, dtIndex_Color(ptColor_Entry - 1).Color_G_No, dtIndex_Color(ptColor_Entry - 1).Color_B_No)
                End If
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
        ' Image_Number is a one-based index into whichever icon list Image_ID names.
        ptIndex_Entry = dtIndex(dtIndex_Form_011_Entry - 1).Image_Number
        ' Priority order: the check mark (image 9 of the main form's ImageList) wins, then the
        ' deleted mark (image 7), then the entry's own icon. Unknown Image_ID values show no
        ' image.
        Select Case dtIndex(dtIndex_Form_011_Entry - 1).Check
          Case "C"
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
          Case Else
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Status
              Case "D"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(7)
              Case Else
                Select Case dtIndex(dtIndex_Form_011_Entry - 1).Image_ID
                  Case "A"
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptIndex_Entry - 1).Image
                  Case "F"
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptIndex_Entry - 1).Image
                  Case "I"
                    Friend_Index_Image_Button.BackgroundImage = dtImage(ptIndex_Entry - 1).Image
                  Case "P"
                    Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptIndex_Entry - 1).Image
                  Case Else
                    Friend_Index_Image_Button.BackgroundImage = Nothing
                End Select
            End Select
        End Select
      ' Unused entries share the placeholder text and icon. "N" uses the placeholder colors, while
      ' "Z" uses the delete colors.
      Case "N"
        Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
        Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
        Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
        Select Case dtIndex(dtIndex_Form_011_Entry - 1).Check
          Case "C"
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
          Case Else
            ' Placeholder icon mode "S" shows its image, and any other mode leaves the image
            ' button blank.
            If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
              Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
            Else
              Friend_Index_Image_Button.BackgroundImage = Nothing
            End If
        End Select
        If dtIndex_Not_Use.Index_Text_Mode = "C" Then
          Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
        Else
          Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
        End If
      Case "Z"
        Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
        Select Case dtIndex(dtIndex_Form_011_Entry - 1).Check
          Case "C"
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
          Case Else
            If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
              Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
            Else
              Friend_Index_Image_Button.BackgroundImage = Nothing
            End If
        End Select
        If dtIndex_Not_Use.Index_Text_Mode = "C" Then
          Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
        Else
          Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
        End If
    End Select

    ' This applies to every status: an Anchor of "A" tints the image button gray, anything else
    ' black. The text is cleared so only the image shows.
    Select Case dtIndex(dtIndex_Form_011_Entry - 1).Anchor
      Case "A"
        Friend_Index_Image_Button.BackColor = Color.Gray
      Case Else
        Friend_Index_Image_Button.BackColor = Color.Black
    End Select
    Friend_Index_Image_Button.Text = ""
  End Sub

  ''' <summary>
  ''' Hovering over the form or either button in Menu mode reopens a used entry at its stored width.
  ''' Unused entries and Mente mode ignore the hover.
  ''' </summary>
  Private Sub Friend_Index_011_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
    Select Case dtIndex_Form_Proc_Mode
      Case "Menu"
        If dtIndex(dtIndex_Form_011_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_011_Entry - 1).Status = "Z" Then
          Exit Sub
        Else
          Me.Width = dtIndex(dtIndex_Form_011_Entry - 1).Width
          dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
        End If
      Case "Mente"
    End Select
  End Sub

  ''' <summary>
  ''' The button is disabled while the mode handler runs, which blocks repeated clicks until it
  ''' returns.
  ''' </summary>
  Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
    Friend_Index_Button.Enabled = False
    Select Case dtIndex_Form_Proc_Mode
      Case "Menu"
        Call Friend_Index_Button_Click_Proc_Menu()
      Case "Mente"
        Call Friend_Index_Button_Click_Proc_Mente()
    End Select
    Friend_Index_Button.Enabled = True
  End Sub

  ''' <summary>
  ''' Launches by ID and adds the path to history only after Process.Start returns without an
  ''' exception. Failures show a warning to the right of the tab. Every outcome, including warnings
  ''' for deleted and unused entries, ends by collapsing the tab and asking Friend_Menu_Form to
  ''' close index forms.
  ''' </summary>
  Private Sub Friend_Index_Button_Click_Proc_Menu()
    Dim ptProcess_StartInfo As New System.Diagnostics.ProcessStartInfo

    Select Case dtIndex(dtIndex_Form_011_Entry - 1).Status
      Case "A", "H"
        Select Case dtIndex(dtIndex_Form_011_Entry - 1).ID
          Case "W", "F"
            ' With option 29 at 0, folders open in Friend_of_Filer.exe from the program's home
            ' directory. The path is stored in dtOption_Folder_01 and saved through the registry
            ' routine before the start, and only "1 REG" is passed as arguments.
            Select Case dtOption_Select_29
              Case 0
                dtOption_Folder_01 = dtIndex(dtIndex_Form_011_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                ptProcess_StartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                ptProcess_StartInfo.Arguments = "1 REG"
                Try
                  System.Diagnostics.Process.Start(ptProcess_StartInfo)
                  dtHistory_Add_Path = dtIndex(dtIndex_Form_011_Entry - 1).Path
                  Call Friend_Module_History_Data_Update()
                Catch ex As Exception
                  ' The message form is placed at the tab's right edge (Left + Width) with a width
                  ' of 350.
                  dtShort_Msg_Top = Me.Top
                  dtShort_Msg_Left = Me.Left + Me.Width
                  dtShort_Msg_Width = 350
                  dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                  Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
              Case Else
                Try
                  System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_011_Entry - 1).Path)
                  dtHistory_Add_Path = dtIndex(dtIndex_Form_011_Entry - 1).Path
                  Call Friend_Module_History_Data_Update()
                Catch ex As Exception
                  dtShort_Msg_Top = Me.Top
                  dtShort_Msg_Left = Me.Left + Me.Width
                  dtShort_Msg_Width = 350
                  dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                  Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            End Select
          ' The control panel needs no registered path, so no history entry is added.
          Case "C"
            Try
              System.Diagnostics.Process.Start("control.exe")
            Catch ex As Exception
              dtShort_Msg_Top = Me.Top
              dtShort_Msg_Left = Me.Left + Me.Width
              dtShort_Msg_Width = 350
              dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine & "コントロールパネルにアクセスできません。"
              Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End Try
          ' The path is passed straight to Process.Start, so the shell opens it with its
          ' associated handler.
          Case "L", "U"
            Try
              System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_011_Entry - 1).Path)
              dtHistory_Add_Path = dtIndex(dtIndex_Form_011_Entry - 1).Path
              Call Friend_Module_History_Data_Update()
            Catch ex As Exception
              dtShort_Msg_Top = Me.Top
              dtShort_Msg_Left = Me.Left + Me.Width
              dtShort_Msg_Width = 350
              dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
              Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End Try
          ' With Image_ID "P", the entry opens with the program stored in dtParg_Icon at
          ' Image_Number. The path is wrapped in quotes so paths with spaces arrive as one
          ' argument. Other icon kinds open through Explorer.
          Case "D"
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Image_ID
              Case "P"
                ' This overwrites the shared dtParg_Icon_Entry.
                dtParg_Icon_Entry = dtIndex(dtIndex_Form_011_Entry - 1).Image_Number
                ptProcess_StartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                ptProcess_StartInfo.Arguments = """" & dtIndex(dtIndex_Form_011_Entry - 1).Path & """"
                Try
                  System.Diagnostics.Process.Start(ptProcess_StartInfo)
                  dtHistory_Add_Path = dtIndex(dtIndex_Form_011_Entry - 1).Path
                  Call Friend_Module_History_Data_Update()
                Catch ex As Exception
                  dtShort_Msg_Top = Me.Top
                  dtShort_Msg_Left = Me.Left + Me.Width
                  dtShort_Msg_Width = 350
                  dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                  Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
              Case Else
                Try
                  System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_011_Entry - 1).Path)
                  dtHistory_Add_Path = dtIndex(dtIndex_Form_011_Entry - 1).Path
                  Call Friend_Module_History_Data_Update()
                Catch ex As Exception
                  dtShort_Msg_Top = Me.Top
                  dtShort_Msg_Left = Me.Left + Me.Width
                  dtShort_Msg_Width = 350
                  dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                  Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            End Select
        End Select
      ' Deleted and unused entries only warn, and nothing is launched.
      Case "D"
        dtShort_Msg_Top = Me.Top
        dtShort_Msg_Left = Me.Left + Me.Width
        dtShort_Msg_Width = 300
        dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
      Case "Z", "N"
        dtShort_Msg_Top = Me.Top
        dtShort_Msg_Left = Me.Left + Me.Width
        dtShort_Msg_Width = 300
        dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "未登録のエントリです。"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
    End Select
    ' Runs after every branch, whether the launch succeeded, failed or was refused.
    Me.Width = 24
    dtIndex(dtIndex_Form_011_Entry - 1).Mode = "C"
    Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

  End Sub

  ''' <summary>
  ''' Toggles Check between "C" and a space, then repaints so the check mark image appears or
  ''' disappears.
  ''' </summary>
  Private Sub Friend_Index_Button_Click_Proc_Mente()
    If dtIndex(dtIndex_Form_011_Entry - 1).Check = "C" Then
      dtIndex(dtIndex_Form_011_Entry - 1).Check = " "
    Else
      dtIndex(dtIndex_Form_011_Entry - 1).Check = "C"
    End If
    Friend_Image_SetUP()
  End Sub

  ''' <summary>
  ''' In Menu mode this toggles between open at the stored width and collapsed to 24, based on Mode.
  ''' In Mente mode it does nothing.
  ''' </summary>
  Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
    Select Case dtIndex_Form_Proc_Mode
      Case "Menu"
        If dtIndex(dtIndex_Form_011_Entry - 1).Mode = "C" Then
          Me.Width = dtIndex(dtIndex_Form_011_Entry - 1).Width
          dtIndex(dtIndex_Form_011_Entry - 1).Mode = "O"
        Else
          Me.Width = 24
          dtIndex(dtIndex_Form_011_Entry - 1).Mode = "C"
        End If
      Case "Mente"
    End Select
  End Sub

  ''' <summary>
  ''' Only the right button acts. In Menu mode a used entry shows its properties and an unused one
  ''' does nothing; Mente mode always goes to the edit routine.
  ''' </summary>
  Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
    Select Case e.Button
      Case System.Windows.Forms.MouseButtons.Right
        Select Case dtIndex_Form_Proc_Mode
          Case "Menu"
            Select Case dtIndex(dtIndex_Form_011_Entry - 1).Status
              Case "N", "Z"
              Case Else
                Call Friend_Index_Button_Index_プロパティ_Proc()
            End Select
          Case "Mente"
            Call Friend_Index_Button_Right_Clock_Proc()
        End Select
    End Select
  End Sub

  ''' <summary>
  ''' Unused entries are refused with a warning. Otherwise the record and button text go to the
  ''' modal dialog through dtIndex_Update and dtButton_Edit, and dtUpdate_Form_Call_* carry this
  ''' tab's position. Edits are written back only when dtUpdate_Form_Return is "N", which also asks
  ''' Folder_Mente_Form to close index forms; any other result discards them.
  ''' </summary>
  Private Sub Friend_Index_Button_Right_Clock_Proc()
    If dtIndex(dtIndex_Form_011_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_011_Entry - 1).Status = "Z" Then
      dtShort_Msg_Top = Me.Top
      dtShort_Msg_Left = Me.Left + Me.Width
      dtShort_Msg_Width = 300
      dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine & "未使用のインデックスはメンテナンスできません。"
      Friend_Short_Msg_Form.Friend_Short_Msg_Control()
    Else
      dtUpdate_Form_Call_Top = Me.Top
      dtUpdate_Form_Call_Left = Me.Left
      dtUpdate_Form_Call_Width = Me.Width
      dtIndex_Update = dtIndex(dtIndex_Form_011_Entry - 1)
      dtButton_Edit = ptButton_Index
      Friend_Mente_Index_Update_Form.ShowDialog()
      Friend_Mente_Index_Update_Form.Dispose()
      If dtUpdate_Form_Return = "N" Then
        dtIndex(dtIndex_Form_011_Entry - 1) = dtIndex_Update
        ptButton_Index = dtButton_Edit
        Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Hands the record to the property form through dtIndex_Property and shows it without blocking.
  ''' </summary>
  Private Sub Friend_Index_Button_Index_プロパティ_Proc()
    dtIndex_Property = dtIndex(dtIndex_Form_011_Entry - 1)
    Friend_Property_Messge_Form.Show()
  End Sub

  ''' <summary>
  ''' Only file-drop data gets the Copy effect. Other data keeps the effect None, so the drop is
  ''' refused.
  ''' </summary>
  Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
    If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
      e.Effect = DragDropEffects.Copy
    End If
  End Sub

  ''' <summary>
  ''' Records up to two existing paths in dtDrop_Path and skips missing ones. Finding a second path
  ''' sets the status to "O" and ends the scan. The real work runs in the timer tick 500 ms later,
  ''' and stopping the timer first restarts that delay when another drop arrives.
  ''' </summary>
  Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
    Dim ptBuffer As String

    Friend_Drop_Timer_011.Stop()
    Friend_Drop_Timer_011.Enabled = False

    dtDrop_Index_Status = "N"
    dtDrop_Index_Use_Entry = 0
    ' Example: dropping folder A, a missing file and file B records A as "P" and B as "F". The
    ' count reaches 2, the status becomes "O" and the loop ends.
    If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
      'ディレクトリの場合は、そのディレクトリパスを返し、ファイルの場合は、ファイルパスを返す。
      Dim ptFile As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
      For Each ptBuffer In ptFile
        If System.IO.Directory.Exists(ptBuffer) Then
          ' ディレクトリの場合
          dtDrop_Index_Use_Entry += 1
          dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
          dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptBuffer
        ElseIf System.IO.File.Exists(ptBuffer) Then
          ' ファイルの場合
          dtDrop_Index_Use_Entry += 1
          dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
          dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptBuffer
        End If
        If dtDrop_Index_Use_Entry > 1 Then
          dtDrop_Index_Status = "O"
          Exit For
        End If
      Next
      e.Effect = DragDropEffects.Copy
    End If
    Friend_Drop_Timer_011.Interval = 500
    Friend_Drop_Timer_011.Enabled = True

  End Sub

  ''' <summary>
  ''' One-shot: if any path was recorded, only the first is used, because the count is forced to 1.
  ''' It is built into a new record through dtIndex_Param, which then replaces this entry, and
  ''' Folder_Mente_Form is asked to close index forms. With nothing recorded, a warning shows
  ''' instead.
  ''' </summary>
  Private Sub Friend_Drop_Timer_011_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_011.Tick
    Friend_Drop_Timer_011.Stop()
    Friend_Drop_Timer_011.Enabled = False
    If dtDrop_Index_Use_Entry > 0 Then
      dtDrop_Index_Use_Entry = 1
      Call Friend_Module_Master_Index_Height_Size_Make()
      ' The loop runs once because the count was set to 1. dtDrop_Index_Entry is a shared variable
      ' used as the loop counter.
      For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
        dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
        ' The module routines work on dtIndex_Param, so the record is copied in before the calls
        ' and back out after them.
        dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
        Call Friend_Module_New_Index_Make()
        Call Friend_Module_New_Index_Button_Make()
        dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
      Next dtDrop_Index_Entry
      ' The new record takes the old entry's place but keeps its anchor state, and any Anchor
      ' other than "A" becomes "N".
      Select Case dtIndex(dtIndex_Form_011_Entry - 1).Anchor
        Case "A"
          dtIndex(dtIndex_Form_011_Entry - 1) = dtIndex_Drop(0)
          dtIndex(dtIndex_Form_011_Entry - 1).Anchor = "A"
        Case Else
          dtIndex(dtIndex_Form_011_Entry - 1) = dtIndex_Drop(0)
          dtIndex(dtIndex_Form_011_Entry - 1).Anchor = "N"
      End Select
      Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
      Exit Sub
    End If
    ' This warning sits 36 pixels right of the tab's left edge rather than at its right edge.
    dtShort_Msg_Top = Me.Top
    dtShort_Msg_Left = Me.Left + 36
    dtShort_Msg_Width = 350
    dtShort_Msg = "*W インデックスに登録する情報がありません。"
    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

  End Sub

End Class
