' Reads the command-line arguments to pick the folder or file the filer opens, and sets the shared
' mode field to an error code that ends in a modal message when the arguments are unusable. It
' then fills the letter and folder icon tables and loads further icon data through module
' routines. It places the main form from stored bounds, chooses the button font and builds the
' title text. The folder strip is laid out directly below the form, and the index rows are
' indented below the strip. Each row is built from a range of folder entries, with icon and
' existence checks.
Imports System.IO
Partial Public Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    Private Sub Friend_Main_Exec_Interface_Check()

        Dim dcMsg As String = Nothing
        Dim dcCommand() As String

        ' The first element returned is the program's own path, so the counter below reaches one
        ' more than the number of user arguments.
        dcCommand = System.Environment.GetCommandLineArgs()
        ' The mode starts as the success value, and any branch below may overwrite it with an
        ' error code that the final block turns into a message.
        dcProgram_Folder_Mode = "Non Error"

        For Each dcCommand_Cmmand In dcCommand
            ' Only the first four arguments are kept; any further ones still raise the counter, so
            ' the count falls through to the Case Else parameter error.
            dcCommand_Entry = dcCommand_Entry + 1
            Select Case dcCommand_Entry
                Case 1
                    dcCommand_Cmmand_001 = dcCommand_Cmmand
                Case 2
                    dcCommand_Cmmand_002 = dcCommand_Cmmand
                Case 3
                    dcCommand_Cmmand_003 = dcCommand_Cmmand
                Case 4
                    dcCommand_Cmmand_004 = dcCommand_Cmmand
            End Select
        Next

        ' The home folder comes from the executable path in element one.
        dcProgram_Home_Dir = Path.GetDirectoryName(dcCommand_Cmmand_001)


        ' These are cleared so that failing branches leave empty values rather than ones from an
        ' earlier call.
        dtFolder_Call_Path = ""
        dtFolder_Call_Dir = ""
        dtFolder_Call_File_Name = ""

        Select Case dcCommand_Entry
            ' With no user arguments, the desktop folder is opened, and the third slot is filled
            ' in as "Directory" so the error dialog shows a consistent type.
            Case 1
                dtWindows_File_Desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                dcCommand_Cmmand_003 = "Directory"
                dtFolder_Call_Path = dtWindows_File_Desktop

            Case 2
                ' A single argument has no type word to go with it, so it is treated as too few
                ' parameters.
                dcProgram_Folder_Mode = "Param Entry Error"
            Case 3
                ' With two user arguments, the second one selects how the first one is read.
                Select Case dcCommand_Cmmand_003
                    Case "Desktop"
                        ' Left with the full length returns the whole string, so the call path is
                        ' the argument unchanged.
                        Dim int_Len As Integer = Len(dcCommand_Cmmand_002)
                        dtFolder_Call_Path = Microsoft.VisualBasic.Left(dcCommand_Cmmand_002, int_Len)
                        dtFolder_Call_Dir = Path.GetDirectoryName(dcCommand_Cmmand_002)
                        ' An empty Then branch keeps success as the default, and only a missing
                        ' directory changes the mode.
                        If System.IO.Directory.Exists(dtFolder_Call_Path) Then
                        Else
                            dcProgram_Folder_Mode = "Path Error"
                        End If

                    Case "Drive"
                        Dim int_Len As Integer = Len(dcCommand_Cmmand_002)
                        ' Four characters are cut from the end before the existence check; for
                        ' example, a 7-character argument keeps its first 3 characters.
                        int_Len = int_Len - 4
                        dtFolder_Call_Path = Microsoft.VisualBasic.Left(dcCommand_Cmmand_002, int_Len)
                        dtFolder_Call_Dir = ""
                        If System.IO.Directory.Exists(dtFolder_Call_Path) Then
                        Else
                            dcProgram_Folder_Mode = "Path Error"
                        End If

                    Case "Directory"
                        ' The path is set before the check, so the error dialog still shows the
                        ' rejected path.
                        dtFolder_Call_Path = dcCommand_Cmmand_002
                        dtFolder_Call_Dir = Path.GetDirectoryName(dcCommand_Cmmand_002)
                        If System.IO.Directory.Exists(dtFolder_Call_Path) Then
                        Else
                            dcProgram_Folder_Mode = "Path Error"
                        End If

                    Case "exefile"

                        ' For file types the path fields are filled only when the file exists, so
                        ' a failure shows an empty path in the dialog.
                        If File.Exists(dcCommand_Cmmand_002) Then
                            dtFolder_Call_Path = dcCommand_Cmmand_002
                            dtFolder_Call_Dir = Path.GetDirectoryName(dcCommand_Cmmand_002)
                            dtFolder_Call_File_Name = Path.GetFileName(dcCommand_Cmmand_002)
                        Else
                            dcProgram_Folder_Mode = "Path Error"
                        End If

                    Case "lnkfile"

                        If File.Exists(dcCommand_Cmmand_002) Then
                            dtFolder_Call_Path = dcCommand_Cmmand_002
                            dtFolder_Call_Dir = Path.GetDirectoryName(dcCommand_Cmmand_002)
                            dtFolder_Call_File_Name = Path.GetFileName(dcCommand_Cmmand_002)
                        Else
                            dcProgram_Folder_Mode = "Path Error"
                        End If


                    Case "REG"

                        ' The registry routine reports "Nothing" through the shared mode field
                        ' when it has no stored folders.
                        Friend_Module_Registry_Sub_Folder_Input()
                        If dcProgram_Folder_Mode = "Nothing" Then
                            dcProgram_Folder_Mode = "Registry Nothing"
                        Else
                            ' The first argument picks one of three stored option folders, and any
                            ' other value becomes the "Nothing" marker checked just below.
                            Select Case dcCommand_Cmmand_002
                                Case "1"
                                    dtFolder_Call_Path = dtOption_Folder_01
                                Case "2"
                                    dtFolder_Call_Path = dtOption_Folder_02
                                Case "3"
                                    dtFolder_Call_Path = dtOption_Folder_03
                                Case Else
                                    dtFolder_Call_Path = "Nothing"
                            End Select

                            If dtFolder_Call_Path = "Nothing" Then
                                dcProgram_Folder_Mode = "Call Path Nothing"
                            Else
                                If System.IO.Directory.Exists(dtFolder_Call_Path) Then
                                    ' The parent directory is taken only after the stored folder
                                    ' is confirmed to exist.
                                    dtFolder_Call_Dir = Path.GetDirectoryName(dtFolder_Call_Path)
                                Else
                                    dcProgram_Folder_Mode = "Path Error"
                                End If
                            End If
                        End If

                    ' Works like the Directory branch, except that the parent directory is stored
                    ' only when the folder exists.
                    Case "TEST"
                        dtFolder_Call_Path = dcCommand_Cmmand_002

                        If System.IO.Directory.Exists(dtFolder_Call_Path) Then
                            dtFolder_Call_Dir = Path.GetDirectoryName(dcCommand_Cmmand_002)
                        Else
                            dcProgram_Folder_Mode = "Path Error"
                        End If

                    Case Else
                        ' An unknown type word leads to the third-argument error message.
                        dcProgram_Folder_Mode = "3 Oprand"
                End Select

            Case 4
                ' With three user arguments, only the Directory type is handled, and any other
                ' type leaves the mode at success with empty paths.
                Select Case dcCommand_Cmmand_003
                    Case "Directory"
                        dtFolder_Call_Path = dcCommand_Cmmand_002
                        dtFolder_Call_Dir = Path.GetDirectoryName(dcCommand_Cmmand_002)
                        If System.IO.Directory.Exists(dtFolder_Call_Path) Then
                        Else
                            dcProgram_Folder_Mode = "Path Error"
                        End If

                        ' Even an existing directory is rejected unless the extra argument is
                        ' exactly "Tester".
                        If dcCommand_Cmmand_004 = "Tester" Then
                        Else
                            dcProgram_Folder_Mode = "Path Error"
                        End If
                End Select

            Case Else
                dcProgram_Folder_Mode = "Param Entry Error"
        End Select

        ' No message is shown on success, and on failure this method only reports the problem
        ' without changing any other state.
        If dcProgram_Folder_Mode = "Non Error" Then
        Else
            ' Each error code has its own message line; a code with no matching case leaves the
            ' line Nothing, and it is concatenated as empty.
            Select Case dcProgram_Folder_Mode
                Case "Entry Error"
                    dcMsg = "　  起動インターフェースの引数が設定されてません。"

                Case "Param Entry Error"
                    dcMsg = "　  起動インターフェースの引数が不足してます。"

                Case "3 Oprand"
                    dcMsg = "　  起動インターフェースの第３引数が不正です。"

                Case "Registry Nothing"
                    dcMsg = "　  起動インターフェースのレジストリーが未作成です。"

                Case "Call Path Nothing"
                    dcMsg = "　  起動インターフェースのレジストリーのパスが未作成です。"

                Case "Path Error"
                    dcMsg = "　  起動インターフェースのフォルダーパスが不正です。"
            End Select


            ' The dialog text gathers the chosen message, the call path, both arguments, host,
            ' user and version fields, so the failing input can be seen at once.
            dsMsgDialog_Msg = "【ソフト名称】ショートカットの友ファイラー   Friend of Filer" & vbCrLf _
                & "【　用　途　】インデックス型ファイラー" & vbCrLf & vbCrLf _
                & "  「Friend of Filer」をご利用頂きありがとうございます。" & vbCrLf & vbCrLf _
                & dcMsg & vbCrLf _
                & "    パス    : " & dtFolder_Call_Path & vbCrLf _
                & "    引数(1) : " & dcCommand_Cmmand_002 & vbCrLf _
                & "    引数(2) : " & dcCommand_Cmmand_003 & vbCrLf _
                & "　  コンピュータ　    : " & dcProgram_Host_Name & vbCrLf _
                & "  　ご利用ユーザ　  : " & dcProgram_User_Name & " " & vbCrLf & vbCrLf _
                & "　  Friend of Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "


            ' The text is placed in the shared message field before the modal dialog is shown.
            Friend_Messge_OK_Form.ShowDialog()
        End If


    End Sub

    Private Sub Friend_Main_Icon_List_Make()

        Dim dtIcon_File_Name As String

        ' Icon slot n-1 takes its name from the character table and its image from the same
        ' position in the letter image list.
        For dtIcon_ABC_Entry = 1 To dtIcon_ABC_Last_Entry
            dtIcon_ABC(dtIcon_ABC_Entry - 1).Name = dtIcon_ABC_Name_Char(dtIcon_ABC_Entry - 1)
            dtIcon_ABC(dtIcon_ABC_Entry - 1).Image = Friend_ABC_ImageList.Images(dtIcon_ABC_Entry - 1)
        Next

        For dtIcon_Folder_Entry = 1 To dtIcon_Folder_Last_Entry
            ' Pads the entry number to three digits; for example, entry 7 gives "0007", then
            ' "007", so the name is "Folde_007", and entry 12 gives "012".
            dtIcon_File_Name = Microsoft.VisualBasic.Right("000" & dtIcon_Folder_Entry, 3)
            dtIcon_Folder(dtIcon_Folder_Entry - 1).Name = "Folde_" & dtIcon_File_Name
            dtIcon_Folder(dtIcon_Folder_Entry - 1).Image = Friend_Folder_ImageList.Images(dtIcon_Folder_Entry - 1)
        Next

        ' Slot 26 is set after the loop whatever the last-entry count is, so the letter table and
        ' its image list must hold at least 27 items.
        dtIcon_ABC(26).Image = Friend_ABC_ImageList.Images(26)
        dtIcon_ABC(26).Name = "0"c

        ' The three module routines run after both icon tables are filled, in this order.
        Friend_Module_Icon_Image_Icon_Read()
        Friend_Module_Icon_Execute_Icon_Param_Read()
        Friend_Module_Icon_Program_Icon_Initilaize()

    End Sub


    Private Sub Friend_Main_Form_Image_Data_Setup()

        Dim Friend_Font As Font = Friend_Filer_Data_Button.Font

        Dim change_Font As Font = Friend_Filer_Data_Button.Font

        ' The form takes its bounds from the stored values, and the width is also copied as the
        ' folder strip width.
        Me.Top = dtFolder_Form_Top
        Me.Left = dtFolder_Form_Left
        Me.Width = dtFolder_Form_Width
        Me.Height = dtFolder_Form_Height

        dtFolder_Folder_Width = dtFolder_Form_Width
        dtFolder_Folder_Button_Width = Friend_Filer_Data_Button.Width
        ' The button width is handed to the text-count routine through the shared width field, and
        ' the count it returns becomes the folder text count.
        dtETC_Text_Width = dtFolder_Folder_Button_Width
        Friend_Module_Etc_Font_Text_Count()
        dtFolder_Text_Count = dtETC_Text_Count

        ' Option 25 picks a bold button font of 9, 9.5 or 10 points; any other value is reset to 0
        ' and gets 9 points, so the stored option stays valid.
        Select Case dtOption_Select_25
            Case 0
                Friend_Filer_Data_Button.Font = New Font(change_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Filer_Data_Button.Font = New Font(change_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Filer_Data_Button.Font = New Font(change_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Filer_Data_Button.Font = New Font(change_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        Friend_Filer_Title_Button.Text = "F" & dtProgram_Process
        ' Counts are formatted with thousands separators; for example, 1234 entries show as
        ' "1,234".
        dtFolder_Form_Title = " Entry ： " & Format(dtFolder_Data_Ended_Entry, "#,##0") & " ( Folder ： " & Format(dtFolder_Dir_Entry, "#,##0") & "   File ： " & Format(dtFolder_File_Entry, "#,##0") & " )"

    End Sub

    Private Sub Friend_Main_Folder_Form_Image_Data_Setup()

        ' The strip sits right under the form; a form at top 100 with height 300 puts the strip at
        ' 400, and with its fixed height of 34 the index begins at 434.
        dtFolder_Folder_Top = dtFolder_Form_Top + dtFolder_Form_Height
        dtFolder_Folder_Left = dtFolder_Form_Left
        dtFolder_Folder_Height = 34
        dtFolder_Folder_Button_Width = Friend_Filer_Data_Button.Width
        dtFolder_Folder_Width = dtFolder_Form_Width

    End Sub

    Private Sub Friend_Main_Index_Form_Image_Data_Setup()

        Dim dtFolders_Path As String

        dtFolder_Index_Button_Width = Friend_Filer_Data_Button.Width
        ' Index rows are indented 12 pixels from the strip's left edge and made 12 pixels
        ' narrower, so their right edges line up.
        dtFolder_Index_Width = dtFolder_Folder_Width - 12
        dtFolder_Index_Top = dtFolder_Folder_Top + dtFolder_Folder_Height
        dtFolder_Index_Top_Next = dtFolder_Index_Top
        dtFolder_Index_Left = dtFolder_Folder_Left + 12
        dtFolder_Index_Entry = 1
        dtFolder_Index_Start_Entry = 0
        dtFolder_Index_Ended_Entry = 0

        ' Folder entries from start to end are copied into consecutive index slots starting at
        ' zero, so the ended entry ends up equal to the number of rows built.
        For dtFolder_Proc_Entry = dtFolder_Start_Folder_Entry To dtFolder_Ended_Folder_Entry
            dtFolder_Index_Ended_Entry = dtFolder_Index_Entry

            ' Each slot is reset from the initial record first, so fields that a branch does not
            ' set keep their initial values instead of old data.
            dtIndex(dtFolder_Index_Entry - 1) = dtIndex_Init
            dtIndex(dtFolder_Index_Entry - 1).Entry = dtFolder_Index_Entry
            dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry
            dtIndex(dtFolder_Index_Entry - 1).Height = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Height
            dtIndex(dtFolder_Index_Entry - 1).Top = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Top
            dtIndex(dtFolder_Index_Entry - 1).Left = dtFolder_Index_Left

            dtIndex(dtFolder_Index_Entry - 1).Button_Width = dtFolder_Index_Button_Width
            dtIndex(dtFolder_Index_Entry - 1).Width = dtFolder_Index_Width
            dtIndex(dtFolder_Index_Entry - 1).Text_Count = dtFolder_Index_Text_Count

            dtIndex(dtFolder_Index_Entry - 1).Check = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check
            ' These defaults apply to every row, and the ID branches below only change the status,
            ' ID, path, image and button text.
            dtIndex(dtFolder_Index_Entry - 1).Anchor = " "c
            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"c
            dtIndex(dtFolder_Index_Entry - 1).Index_Type = "F"c
            dtIndex(dtFolder_Index_Entry - 1).Status = "A"c
            dtIndex(dtFolder_Index_Entry - 1).Line_Mode = "D"c
            dtIndex(dtFolder_Index_Entry - 1).Fuka_Line = "N"c
            dtIndex(dtFolder_Index_Entry - 1).Comment_Line = "N"c
            dtIndex(dtFolder_Index_Entry - 1).Color_Mode = "N"c

            Select Case dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).ID
                Case "F"c

                    dtFolders_Path = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Path

                    Select Case dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Sub_ID
                        ' Entries of type D or L keep their sub-type as the row ID, and their icon
                        ' is searched first in the program icons and then in the letter icons.
                        Case "D"c, "L"c
                            dtIndex(dtFolder_Index_Entry - 1).ID = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Sub_ID
                            dtIndex(dtFolder_Index_Entry - 1).Path = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Path

                            dtParg_Icon_Name = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Name
                            dtParg_Icon_Kaku = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Kaku
                            dtParg_Icon_ID = dtIndex(dtFolder_Index_Entry - 1).ID
                            Friend_Module_Prog_Icon_Search()
                            ' A return of "P" means a program icon matched; otherwise the letter
                            ' icon search is run on the file's extension field.
                            If dtParg_Icon_Retuen = "P" Then
                                dtIndex(dtFolder_Index_Entry - 1).Image_ID = dtParg_Icon_Type
                                dtIndex(dtFolder_Index_Entry - 1).Image_Number = dtParg_Icon_Number
                            Else
                                dtABC_Icon_Kaku = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Kaku
                                Friend_Module_ABC_Icon_Search()
                                dtIndex(dtFolder_Index_Entry - 1).Image_ID = dtABC_Icon_Type
                                dtIndex(dtFolder_Index_Entry - 1).Image_Number = dtABC_Icon_Number
                            End If

                            dtIndex(dtFolder_Index_Entry - 1).Button_01 = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Button_Text

                            ' A missing file marks both the index row and its source entry with
                            ' status "H".
                            If File.Exists(dtFolders_Path) Then

                            Else
                                dtIndex(dtFolder_Index_Entry - 1).Status = "H"c
                                dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Status = "H"c
                            End If

                        Case Else
                            ' Other sub-types are marked with status "H" and keep the initial ID
                            ' and path.
                            dtIndex(dtFolder_Index_Entry - 1).Status = "H"c
                    End Select

                Case "P"c

                    dtFolders_Path = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Path

                    Select Case dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Sub_ID
                        Case "F"c
                            dtIndex(dtFolder_Index_Entry - 1).ID = "F"c
                            dtIndex(dtFolder_Index_Entry - 1).Path = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Path
                            ' Folder entries are checked with Directory.Exists instead of
                            ' File.Exists, and a missing folder is marked "H" in both tables.
                            If Directory.Exists(dtFolders_Path) Then
                            Else
                                dtIndex(dtFolder_Index_Entry - 1).Status = "H"c
                                dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Status = "H"c
                            End If

                        Case Else
                            dtIndex(dtFolder_Index_Entry - 1).Status = "H"c
                    End Select

                    ' Every P entry gets the fixed folder image 8, even when its sub-type is not
                    ' F.
                    dtIndex(dtFolder_Index_Entry - 1).Image_ID = "F"c
                    dtIndex(dtFolder_Index_Entry - 1).Image_Number = 8
                    dtIndex(dtFolder_Index_Entry - 1).Button_01 = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Button_Text
            End Select

            dtFolder_Index_Entry = dtFolder_Index_Entry + 1
        Next

        ' An empty range leaves both the start and ended entries at 0, so callers can tell there
        ' are no rows.
        If dtFolder_Index_Ended_Entry > 0 Then
            dtFolder_Index_Start_Entry = 1
        End If

    End Sub

End Class
