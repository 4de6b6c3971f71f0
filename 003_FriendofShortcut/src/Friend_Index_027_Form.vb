''' <summary>
''' Shows one entry of the shared dtIndex table as a small form that holds a text button
''' (Friend_Index_Button) and an image button (Friend_Index_Image_Button), and switches between a
''' collapsed width of 24 pixels and the entry's stored width. Load and Friend_Index_027_Control
''' read the shared dtIndex_Form_027_Mode and dtIndex_Form_Proc_Mode ("Menu" or "Mente") to set
''' geometry, drop permission and the entry's Mode. Friend_Image_SetUP paints the font, text, colors
''' and icon from the entry, the button-text record and the option globals. In Menu mode a click
''' launches the entry's folder, file, URL or program and then collapses the form. In Mente mode a
''' click toggles a check mark, a right click edits the entry, and a file drop replaces it after a
''' 500 ms timer.
''' </summary>
Public Class Friend_Index_027_Form
    ''' <summary>
    ''' One-based number of this form's record in dtButton_Index, so the lookup in Load reads
    ''' element 26.
    ''' </summary>
    Dim ptButton_Entry As Short = 27
    ''' <summary>
    ''' Holds the text lines Button_01 to Button_04 shown on the index button; the update dialog can
    ''' replace it in Mente mode.
    ''' </summary>
    Dim ptButton_Index As Dummy_Button
    Private Sub Friend_Index_027_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' **** This Form initial 

        Me.ForeColor = dtOption_Color_Form_Font       '   This form is Font Color 
        Me.BackColor = dtOption_Color_Form_Color      '   This form is back Color 
        '   ***  This form Position , Width and High

        Me.Top = dtIndex(dtIndex_Form_027_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_027_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_027_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_027_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_027_Proc"

        ' The button-text record must be set before Friend_Image_SetUP, which builds the button
        ' caption from it.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        ' ***   This buton setup (As Menu or as Mente Process Mode)

        Call Friend_Image_SetUP()
        ' A shared mode other than "C" or "O" leaves the stored Width in place and does not write
        ' the entry's Mode.
        Select Case dtIndex_Form_027_Mode
            Case "C"    '   This Index Close 
                Me.Width = 24
                dtIndex(dtIndex_Form_027_Entry - 1).Mode = "C"
            Case "O"    '   This Index Now Open 
                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Status
                    ' Unused entries ("N" and "Z") go through the Menu and Mente rules below; any
                    ' other status simply stays open at its stored width.
                    Case Is = "N", "Z"

                        Select Case dtIndex_Form_Proc_Mode

                            Case Is = "Menu"
                                Friend_Index_Button.AllowDrop = False
                                ' Option 49 sets whether an unused entry opens collapsed in Menu
                                ' mode: 0 keeps the stored width, 1 collapses it to 24 pixels.
                                Select Case dtOption_Select_49
                                    Case Is = 0  '   Menu mode then Not  Close when is open 
                                        dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"

                                    Case Is = 1 '   Menu mode the  close when is open
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_027_Entry - 1).Mode = "C"
                                End Select

                            ' In Mente mode the unused entry always stays open; only the drop
                            ' permission depends on whether its status is "N" or "Z".
                            Case Is = "Mente"
                                ' ***    Mentenance the 

                                If dtIndex(dtIndex_Form_027_Entry - 1).Status = "N" Then

                                    '   Index Not Used the Can take drop

                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    '   Index Used the Can  not take drop

                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"
                        End Select

                    Case Else
                        dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Called from outside after the shared dtIndex_Form_027_Mode has been set. It first restores
    ''' position and size from the entry and then applies that mode, so even "P" and "Q" re-sync
    ''' geometry with the table.
    ''' </summary>
    Public Sub Friend_Index_027_Control()


        '     This index form Position 

        Me.Top = dtIndex(dtIndex_Form_027_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_027_Entry - 1).Left

        Me.Width = dtIndex(dtIndex_Form_027_Entry - 1).Width

        Me.Height = dtIndex(dtIndex_Form_027_Entry - 1).Height

        Select Case dtIndex_Form_027_Mode

            Case Is = "O" '   The Index Open mode the 

                Me.Width = dtIndex(dtIndex_Form_027_Entry - 1).Width

                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Status
                    ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                    Case Is = "N", "Z"
                        '   Index is none use then  enable Drop

                        If dtIndex(dtIndex_Form_027_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            '   Index Not Used the Can take drop

                            Friend_Index_Button.AllowDrop = True
                        Else
                            '   Index Used the Can  not take drop

                            Friend_Index_Button.AllowDrop = False
                        End If

                        ' **** Drop flg Setting when Menu or  Mente flg ON
                        Select Case dtIndex_Form_Proc_Mode
                            ' Same choice as in Load: with option 49 at 1 an unused entry
                            ' collapses to 24 pixels in Menu mode, with 0 it stays open.
                            Case Is = "Menu"
                                '  *** Menu Came this flg maka drop Allow 

                                Select Case dtOption_Select_49
                                    Case Is = 0  '   Menu mode then Not  Close when is open 
                                        dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"

                                    Case Is = 1 '   Menu mode the  close when is open 
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_027_Entry - 1).Mode = "C"
                                End Select
                                Exit Select
                            Case Is = "Mente"
                                ' ***    Mentenance the 
                                dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"
                        End Select

                    Case Else
                        dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"
                End Select
            ' Selection colors stay on the button until a later "R" call repaints it through
            ' Friend_Image_SetUP.
            Case Is = "S" ' Index is True Select and Change Color 

                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case Is = "R" ' Index is Reset change Color 

                Call Friend_Image_SetUP()
            Case Is = "C" ' Index Close  Control 

                Me.Width = 24
                dtIndex(dtIndex_Form_027_Entry - 1).Mode = "C"
            ' Marks the entry open and raises the button's Click handler in code, so Enter takes
            ' the same launch path as a mouse click.
            Case Is = "E"   '   Index is Menu Enter key to Click

                dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            ' The entry's Mode is set to "T" before the form closes, so the table still shows that
            ' this form was ended.
            Case Is = "T"
                dtIndex(dtIndex_Form_027_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()

            ' These modes only restore geometry; the entry's Mode and colors are left as they are.
            Case Is = "P", "Q"
                ' ***  For Index Now Open To not chenge from Mode 

        End Select
    End Sub
    ''' <summary>
    ''' Repaints both buttons from the current entry. Its order matters: fonts, then caption and
    ''' colors by status, then icon, then the image button's back color from Anchor. It runs at
    ''' load, on mode "R" and after each Mente check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        ' ***   Process 

        Dim ptImage_Load_Entry As Integer
        Dim ptColor_Entry As Integer

        Dim ptCurrent_Font As Font
        Dim ptCurrent_Image_Font As Font

        ptCurrent_Font = Friend_Index_Button.Font
        ptCurrent_Image_Font = Friend_Index_Image_Button.Font

        ' Option 25 chooses the bold caption size: 0 gives 9.0 pt, 1 gives 9.5 pt, 2 gives 10 pt.
        Select Case dtOption_Select_25 ' Index Name Font size set 

            Case Is = 0 ' Font size 9.0 
                Friend_Index_Button.Font = New System.Drawing.Font(ptCurrent_Font.FontFamily, 9.0, FontStyle.Bold)
            Case Is = 1 ' Font size 9.5
                Friend_Index_Button.Font = New System.Drawing.Font(ptCurrent_Font.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2 ' Font size 10
                Friend_Index_Button.Font = New System.Drawing.Font(ptCurrent_Font.FontFamily, 10, FontStyle.Bold)
            ' An out-of-range value is written back to the shared option as 0, so later forms also
            ' read 9.0 pt.
            Case Else
                dtOption_Select_25 = 0  ' Font size 9.0 
                Friend_Index_Button.Font = New System.Drawing.Font(ptCurrent_Font.FontFamily, 9.0, FontStyle.Bold)
        End Select

        Friend_Index_Image_Button.Font = New System.Drawing.Font(ptCurrent_Image_Font.FontFamily, 5.25)
        ' Each branch above assigns a new Font object, so the previous font of each button is
        ' released after the replacement.
        If ptCurrent_Font IsNot Friend_Index_Button.Font Then ptCurrent_Font.Dispose()
        If ptCurrent_Image_Font IsNot Friend_Index_Image_Button.Font Then ptCurrent_Image_Font.Dispose()

        ' Only statuses "A", "D", "H", "N" and "Z" are painted; any other status leaves the
        ' caption, colors and icon from the previous paint.
        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Status

            Case Is = "A", "D", "H"
                ' The caption always starts with Button_01 and Button_02 on two lines; types "M",
                ' "L" and "X" may add more lines, and an unknown type leaves the old caption.
                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Index_Type
                    '   Index Use Status was Active index
                    Case Is = "S"
                        '   Index Type is  single search mode
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbNewLine + ptButton_Index.Button_02
                    Case Is = "M"
                        '   Index type is Multi Search mode
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbNewLine + ptButton_Index.Button_02
                        ' For type "M" the Fuka_Line flag takes precedence: with Fuka_Line "Y"
                        ' only Button_04 is added and Comment_Line is ignored; Button_03 is added
                        ' only when Fuka_Line is "N" and Comment_Line is "Y".
                        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Fuka_Line
                            Case Is = "N"
                                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Comment_Line
                                    Case Is = "N"
                                    Case Is = "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_03
                                End Select
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_04
                        End Select
                    ' Types "L" and "X" check both flags independently. With both flags "Y" the
                    ' caption has four lines in the order Button_01, Button_02, Button_04,
                    ' Button_03.
                    Case Is = "L"
                        ' Index type is Link Shortcut
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbNewLine + ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Comment_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_03
                        End Select
                    Case Is = "X"
                        ' Index type is Expop mail 
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbNewLine + ptButton_Index.Button_02

                        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_04
                        End Select

                        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Comment_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_03

                        End Select
                End Select
                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Status
                    Case Is = "A"

                        ' Color_Mode "N" uses the option colors by ID, and "S" uses the entry's
                        ' own palette numbers. Any other Color_Mode leaves the button colors
                        ' unchanged.
                        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Color_Mode
                            Case Is = "N"
                                Select Case dtIndex(dtIndex_Form_027_Entry - 1).ID
                                    Case Is = "F", "W"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case Is = "C", "L", "U"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            ' Color_B_No and Color_F_No are one-based positions in dtIndex_Color,
                            ' and 0 keeps the current color. For example, Color_B_No 3 reads
                            ' dtIndex_Color(2) and builds the back color from its A, R, G and B
                            ' values.
                            Case Is = "S"
                                If dtIndex(dtIndex_Form_027_Entry - 1).Color_B_No > 0 Then
                                    ptColor_Entry = dtIndex(dtIndex_Form_027_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_Entry - 1).Color_A_No, dtIndex_Color(ptColor_Entry - 1).Color_R_No, dtIndex_Color(ptColor_Entry - 1).Color_G_No, dtIndex_Color(ptColor_Entry - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_027_Entry - 1).Color_F_No > 0 Then
                                    ptColor_Entry = dtIndex(dtIndex_Form_027_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_Entry - 1).Color_A_No, dtIndex_Color(ptColor_Entry - 1).Color_R_No, dtIndex_Color(ptColor_Entry - 1).Color_G_No, dtIndex_Color(ptColor_Entry - 1).Color_B_No)
                                End If
                        End Select
                    Case Is = "H"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case Is = "D"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                    Case Else
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select

                ' Image_Number is one-based within whichever icon table Image_ID selects below.
                ptImage_Load_Entry = dtIndex(dtIndex_Form_027_Entry - 1).Image_Number
                ' A check mark ("C") overrides every other icon. A deleted entry gets a fixed
                ' image from the main form's image list, and otherwise Image_ID chooses the table;
                ' an unknown Image_ID leaves the image button blank.
                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Check
                    Case Is = "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Status
                            Case Is = "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Image_ID
                                    Case Is = "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_Load_Entry - 1).Image

                                    Case Is = "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_Load_Entry - 1).Image

                                    Case Is = "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_Load_Entry - 1).Image

                                    Case Is = "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_Load_Entry - 1).Image

                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' An unused entry is drawn from the shared dtIndex_Not_Use template rather than from
            ' its own fields.
            Case Is = "N"
                ' ****  This index is Not use , This  no has Status of Index 

                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Check
                    Case Is = "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                ' Text_Mode "C" centers the caption; any other value aligns it left.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

            ' "Z" shares the template text and icon with "N" but uses the delete colors, so the
            ' two unused states look different.
            Case Is = "Z"
                ' ****  This index is Not use , This  no has Status of Index 

                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                Select Case dtIndex(dtIndex_Form_027_Entry - 1).Check

                    Case Is = "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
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

        ' Close Button back Color and Text

        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Anchor

            ' The image button's back color marks whether this entry has its Anchor set.
            Case Is = "A"   ' Index First Entry is Friend_Menu_Form mode Anchor is is ON then Change anchor color 
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else   'It's normal color 
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' The image button never shows text; it only carries the icon and the Anchor color.
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' Shared by both buttons and the form itself, so hovering anywhere on the form opens a used
    ''' entry in Menu mode. Unused entries stay collapsed, and nothing happens in Mente mode.
    ''' </summary>
    Private Sub Friend_Index_027_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter, MyBase.MouseEnter
        ' **** This is Active Mode control Friend_Menu_Form.
        ' ****  Its consist of change each index mode as close or open 

        Select Case dtIndex_Form_Proc_Mode

            Case Is = "Menu"
                If (dtIndex(dtIndex_Form_027_Entry - 1).Status = "N") Or (dtIndex(dtIndex_Form_027_Entry - 1).Status = "Z") Then
                    ' Index is not used and Friend_Menu_Form open in you's can use drop event , mouse put event only not active 
                Else
                    '   This button was tuch by mosue so activate at open 

                    Me.Width = dtIndex(dtIndex_Form_027_Entry - 1).Width
                    dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"
                End If
            Case Is = "Mente"

        End Select


    End Sub

    ''' <summary>
    ''' The button is disabled while the Menu or Mente handling runs, so clicks during a launch or
    ''' repaint are not processed twice. It is enabled again afterwards, and any mode other than
    ''' "Menu" or "Mente" does nothing.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        '   ***** Proc  execute away
        Friend_Index_Button.Enabled = False

        Select Case dtIndex_Form_Proc_Mode
            Case Is = "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case Is = "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select
        Friend_Index_Button.Enabled = True
    End Sub
    ''' <summary>
    ''' Launches the target of a used entry ("A" or "H") according to its ID and shows a warning for
    ''' deleted or unused entries. It then always collapses the form and asks the menu form to close
    ''' its index, whatever the outcome.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' *****  Menu mode Now Proc 

        Dim ptStartInfo As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Status

            Case Is = "A", "H"

                '   ***** This Index is used and Have shortcut DB 
                '   ***** Shortcut that call form Friend_Index_Button

                Select Case dtIndex(dtIndex_Form_027_Entry - 1).ID

                    Case Is = "F", "W"
                        ' Option 29 chooses how folders open: 0 saves the path to the registry
                        ' through dtOption_Folder_01 and starts Friend_of_Filer.exe from the
                        ' program home directory with "1 REG"; any other value opens the path in
                        ' Explorer.
                        Select Case dtOption_Select_29

                            Case Is = 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_027_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                ptStartInfo.FileName = dcProgram_Home_Dir + "\Friend_of_Filer.exe"
                                ptStartInfo.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(ptStartInfo)
                                    ' History is updated only when Process.Start did not throw, so
                                    ' failed launches are not recorded.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_027_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Every failure message is placed at the form's top and just
                                    ' past its right edge, using the current width, and is shown
                                    ' through the short-message form.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbNewLine + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_027_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_027_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbNewLine + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' The control panel entry starts control.exe and adds nothing to the history.
                    Case Is = "C"
                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" + vbNewLine + "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' The stored path is handed to Process.Start on its own, so the shell chooses
                    ' how to open the file or URL.
                    Case Is = "L", "U"
                        ' *****   Link kind is Shortcut It's file and URL Open
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_027_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_027_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" + vbNewLine + "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' Image_ID "P" starts the program stored with the selected dtParg_Icon record
                    ' and passes the entry path in quotes, so paths with spaces stay one argument.
                    ' Any other Image_ID opens the path through Explorer.
                    Case Is = "D"

                        Select Case dtIndex(dtIndex_Form_027_Entry - 1).Image_ID

                            Case Is = "P"
                                ' ****  Shortcut DB is Parg type then this taype of shortcut open by parg 
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_027_Entry - 1).Image_Number
                                ' dtParg_Icon_Entry is a shared variable and is left holding this
                                ' entry's Image_Number after the call.
                                ptStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptStartInfo.Arguments = """" + dtIndex(dtIndex_Form_027_Entry - 1).Path + """"
                                Try
                                    System.Diagnostics.Process.Start(ptStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_027_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbNewLine + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else

                                ' *****   Data file is direct path of shortcut db , shortcut  is  kind of No icon image 
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_027_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_027_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbNewLine + "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry launches nothing and shows a 300-pixel warning instead.
            Case Is = "D"
                ' ***** This Shortcut was Deleted  

                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbNewLine + "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            ' Unused entries also launch nothing. An ID that matches none of the cases above gives
            ' no launch and no message.
            Case Is = "N", "Z"
                ' ****  This Index is Not used then nothing 

                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbNewLine + "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        '   ***    Menu mode the next proc away 

        Me.Width = 24   '   Must be doing this Index Button High 
        dtIndex(dtIndex_Form_027_Entry - 1).Mode = "C"  '   The Index is  Close
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest() '   Index is close standby

    End Sub
    ''' <summary>
    ''' Toggles the entry's Check between "C" and a single space and repaints at once, so the check
    ''' icon appears or disappears right after the click.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' *****  Mente mode Now Proc 

        If dtIndex(dtIndex_Form_027_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_027_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_027_Entry - 1).Check = "C"
        End If

        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles between the entry's stored width and 24 pixels; in
    ''' Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        '   ***** Proc  execute away

        Select Case dtIndex_Form_Proc_Mode

            Case Is = "Menu"

                If dtIndex(dtIndex_Form_027_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_027_Entry - 1).Width    ' Index is Open
                    dtIndex(dtIndex_Form_027_Entry - 1).Mode = "O"          ' The Index is  Open
                Else
                    Me.Width = 24   '   Must be doing this Index Button High 
                    dtIndex(dtIndex_Form_027_Entry - 1).Mode = "C"  '   The Index is  Close
                End If

            Case Is = "Mente"

        End Select
    End Sub

    ''' <summary>
    ''' Only the right button is handled. In Menu mode a used entry opens its property window, and
    ''' in Mente mode the update handling runs for any status.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' **** This is Active Mode control Friend_Menu_Form.
        '   ****  Its consist of change each index mode as close or open 
        If e.Button = MouseButtons.Right Then

            Select Case dtIndex_Form_Proc_Mode
                Case Is = "Menu"

                    Select Case dtIndex(dtIndex_Form_027_Entry - 1).Status

                        Case Is = "N", "Z"
                            ' ***** This index is unused then no property 
                        Case Else
                            Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case Is = "Mente"
                    ' ***** This index's update proc is come 
                    Call Friend_Index_Button_Right_Clock_Proc()

            End Select
        End If

    End Sub
    ''' <summary>
    ''' Refuses unused entries with a warning. Otherwise the entry, its button text and this form's
    ''' top, left and width are passed through shared variables to the update dialog.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        ' ****     This index's update proc 
        If (dtIndex(dtIndex_Form_027_Entry - 1).Status = "N") Or (dtIndex(dtIndex_Form_027_Entry - 1).Status = "Z") Then

            ' ***** This index is unuse Index and Do mentenance the error 

            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" + vbNewLine + "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            ' ****  Index update form Show 


            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_027_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' The dialog is modal, so the return flag is read only after the user has closed it,
            ' and the dialog is disposed right after.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            ' Only a return flag of "N" writes the edited entry and button text back and asks the
            ' maintenance form to close its index; any other return discards the edits.
            If dtUpdate_Form_Return = "N" Then
                ' ****  Update inf is Recive 

                dtIndex(dtIndex_Form_027_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If


        End If

    End Sub
    ''' <summary>
    ''' Hands the entry to the property form through dtIndex_Property and shows it without waiting.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        dtIndex_Property = dtIndex(dtIndex_Form_027_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub
    ''' <summary>
    ''' Only file-system drops get the Copy effect; any other data gets no effect set here.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then

            e.Effect = DragDropEffects.Copy

        End If

    End Sub
    ''' <summary>
    ''' Collects up to two existing dropped paths into dtDrop_Path and leaves the index update to
    ''' the timer tick after this handler has returned. The timer is stopped first so an earlier
    ''' drop still waiting does not run between steps.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' *****  Drop Setting
        Friend_Drop_Timer_027.Stop()
        Friend_Drop_Timer_027.Enabled = False
        ' Count and status are reset on every drop, so a drop with no existing paths leaves the
        ' count at 0 and the tick shows a warning.
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then

            Dim ptDrop_File As String

            For Each ptDrop_File In CType(e.Data.GetData(DataFormats.FileDrop), String())

                ' Folders are stored with mode "P" and files with mode "F". A path that is
                ' neither, such as one deleted during the drag, is skipped without taking a slot.
                If System.IO.Directory.Exists(ptDrop_File) Then
                    ' *****  Drop is Folder get on Path list
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptDrop_File
                ElseIf System.IO.File.Exists(ptDrop_File) Then
                    ' ****  Drop is file get on File list 
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptDrop_File
                End If

                ' After a second accepted path the status becomes "O" and the loop stops. For
                ' example, dropping folder A, a missing path X and file B stores A as entry 1 and
                ' B as entry 2, skipping X.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If

            Next

            e.Effect = DragDropEffects.Copy

        End If
        ' *****  Drop Check 

        Friend_Drop_Timer_027.Interval = 500
        ' The drop is processed 500 ms later in Friend_Drop_Timer_027_Tick.
        Friend_Drop_Timer_027.Enabled = True

    End Sub
    ''' <summary>
    ''' Stops the one-shot timer first so the drop is processed only once.
    ''' </summary>
    Private Sub Friend_Drop_Timer_027_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_027.Tick
        '   ****  Control Drop_End_Action
        Friend_Drop_Timer_027.Stop()
        Friend_Drop_Timer_027.Enabled = False
        Dim ptDrop_Index_Proc_Max As Short
        ' With at least one collected path the count is forced to 1, so even after a two-path drop
        ' only the first path builds the new entry; a count of 0 only shows a warning.
        If dtDrop_Index_Use_Entry > 0 Then
            ' **** If Drop Path get one ore more then do Proc , 0 entry is No Drop no Proc
            ' 1 Entry is Single Path Drop 2 Entry is more Path Drop

            ' ****  This Proc is Single Path Drop Index save 

            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()   '   Height pixel make 

            ptDrop_Index_Proc_Max = dtDrop_Index_Use_Entry

            ' dtDrop_Index_Entry is a shared variable used as the loop counter. With the count
            ' forced to 1, the loop builds only dtIndex_Drop(0).
            For dtDrop_Index_Entry = 1 To ptDrop_Index_Proc_Max

                '   ***** Drop Path is Folder  update the path 
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' The new-index module routines work on dtIndex_Param, so the drop record is
                ' copied in, updated by both calls and stored back before use.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                '   ***** Make New Index status chenge Data 
                Call Friend_Module_New_Index_Make()
                '    ***** Make Button offset 
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next

            ' ****   Index save 

            Select Case dtIndex(dtIndex_Form_027_Entry - 1).Anchor

                ' The new record replaces this entry. The entry's Anchor "A" is kept, and any
                ' other Anchor value becomes "N".
                Case Is = "A"
                    ' ****  This Index is Create "Index_Form" then Make Parent Anchor is set 

                    dtIndex(dtIndex_Form_027_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_027_Entry - 1).Anchor = "A"

                Case Else

                    dtIndex(dtIndex_Form_027_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_027_Entry - 1).Anchor = "N"

            End Select

            ' After the entry is replaced, the maintenance form is asked to close its index.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else
            ' ***  Drop flg not renge error 
            dtShort_Msg_Top = Me.Top
            ' The warning is placed 36 pixels to the right of the form's left edge rather than
            ' past its current width.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

    End Sub

End Class
