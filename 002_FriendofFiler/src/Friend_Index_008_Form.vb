''' <summary>
''' Shows one index tile, a caption button plus a small image button, for a single entry of the
''' shared dtIndex array, and handles the user's actions on it. Load and Friend_Index_008_Control
''' take their entry number and mode letter from the shared globals dtIndex_Form_008_Entry and
''' dtIndex_Form_008_Mode rather than from parameters, so callers must set both before showing or
''' controlling the form. Friend_Image_SetUP rebuilds the caption, colours and icon from the entry.
''' A left click launches the entry's folder, link or file. A click on the image toggles a check
''' flag that is mirrored into dtFolder_Data_Dmy. A right click opens a submenu whose choice drives
''' file operations through other modal forms.
''' </summary>
Public Class Friend_Index_008_Form
	''' <summary>
	''' The entry number is 1-based, and every dtIndex access subtracts 1, so a value of 0 would
	''' index -1 and throw.
	''' </summary>
	Dim pvIndex_Entry As Integer	'共通インデックス位置ポインタ
	Dim pvIndex_Mode As Char		'パラメータの要求内容
	''' <summary>
	''' These hold the fonts last assigned in Friend_Image_SetUP, so that the previous font objects
	''' can be disposed when a redraw replaces them.
	''' </summary>
	Dim pvButton_Font As Font
	Dim pvImage_Button_Font As Font

	Private Sub Friend_Index_008_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		'-------------------------------------------------------
		'パラメータの取得
		'-------------------------------------------------------
		pvIndex_Entry = dtIndex_Form_008_Entry
		pvIndex_Mode = dtIndex_Form_008_Mode
		'-------------------------------------------------------
		'初期処理
		'-------------------------------------------------------
		Me.ForeColor = dtOption_Color_Form_Font
		Me.BackColor = dtOption_Color_Form_Color
		' The tile takes the position and size stored in its index entry, so moving an index means
		' updating dtIndex before this runs.
		Me.Top = dtIndex(pvIndex_Entry - 1).Top
		Me.Left = dtIndex(pvIndex_Entry - 1).Left
		Me.Width = dtIndex(pvIndex_Entry - 1).Width
		Me.Height = dtIndex(pvIndex_Entry - 1).Height
		Me.Text = "Friend_of_Filer_Index_008(" & CType(dtProgram_Process_ID, String) & ")"
		'-------------------------------------------------------
		'ボタンイメージの作成
		'-------------------------------------------------------
		Call Friend_Image_SetUP()
		Select Case pvIndex_Mode
			Case "C"
				'-------------------------------------------------------
				'フォーム　CLose 状態への制御
				'-------------------------------------------------------
				Me.Width = 24
				dtIndex(pvIndex_Entry - 1).Mode = "C"
			Case "O"
				'-------------------------------------------------------
				'フォーム　Open 状態への制御
				'-------------------------------------------------------
				dtIndex(pvIndex_Entry - 1).Mode = "O"
		End Select
	End Sub
	'-------------------------------------------------------
	'インデックス制御
	'-------------------------------------------------------
	Public Sub Friend_Index_008_Control()
		'-------------------------------------------------------
		'パラメータの取得
		'-------------------------------------------------------
		pvIndex_Entry = dtIndex_Form_008_Entry
		pvIndex_Mode = dtIndex_Form_008_Mode
		'-------------------------------------------------------
		'インデックス レーアウト
		'-------------------------------------------------------
		Me.Top = dtIndex(pvIndex_Entry - 1).Top
		Me.Left = dtIndex(pvIndex_Entry - 1).Left
		Me.Width = dtIndex(pvIndex_Entry - 1).Width
		Me.Height = dtIndex(pvIndex_Entry - 1).Height
		Select Case pvIndex_Mode
			Case "O"
				Me.Width = dtIndex(pvIndex_Entry - 1).Width
				dtIndex(pvIndex_Entry - 1).Mode = "O"
			' "S" only recolours the caption button with the selection colours. The next
			' Friend_Image_SetUP call, for example through mode "R", puts the entry's normal
			' colours back.
			Case "S"	'_Select _F and _L
				Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
				Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
			Case "R"
				'-------------------------------------------------------
				'再表示（アクティブ）
				'-------------------------------------------------------
				Call Friend_Image_SetUP()
			Case "P"
				'-------------------------------------------------------
				'関連インデックス　－＞　３次元以上インデックスへのジャンプ
				'-------------------------------------------------------
				Me.Friend_Index_Image_Button.PerformClick()
			Case "G"
				'-------------------------------------------------------
				'インデックスページ変更
				'-------------------------------------------------------
				Me.Friend_Index_Button_MouseDown_Sub_Proc()
			Case "E"
				'-------------------------------------------------------
				'ファイルの実行
				'-------------------------------------------------------
				dtIndex(pvIndex_Entry - 1).Mode = "O"
				Me.Friend_Index_Button.PerformClick()
			Case "T"
				'-------------------------------------------------------
				'ファイラーのクローズ
				'-------------------------------------------------------
				Me.Close()
				MyBase.Dispose()
			Case "Q"
		End Select

		Exit Sub

	End Sub
	'-------------------------------------------------------
	'インデックスイメージの作成
	'-------------------------------------------------------
	Private Sub Friend_Image_SetUP()
		'-------------------------------------------------------
		'インデックス内容
		'-------------------------------------------------------
		Dim icon_Entry As Integer

		' Caption size comes from dtOption_Select_25: 0, 1 and 2 give bold 9, 9.5 and 10 point.
		' Any other value is written back to the shared option as 0 and uses 9 point. The image
		' button always gets a regular 7.25 point font in the same family it had.
		With Friend_Index_Button
			Dim fontSample As Font = .Font
			Dim fontSample_Image As Font = Friend_Index_Image_Button.Font
			Select Case dtOption_Select_25
				Case 0
					.Font = New Font(fontSample.FontFamily, 9, FontStyle.Bold)
				Case 1
					.Font = New Font(fontSample.FontFamily, 9.5, FontStyle.Bold)
				Case 2
					.Font = New Font(fontSample.FontFamily, 10, FontStyle.Bold)
				Case Else
					dtOption_Select_25 = 0
					.Font = New Font(fontSample.FontFamily, 9, FontStyle.Bold)
			End Select
			Friend_Index_Image_Button.Font = New Font(fontSample_Image.FontFamily, 7.25)
			' The old font is disposed only if it is a different object from the one just
			' assigned. On the first call the field is Nothing, so the designer's original font is
			' left alone.
			If pvButton_Font IsNot Nothing AndAlso pvButton_Font IsNot .Font Then pvButton_Font.Dispose()
			pvButton_Font = .Font
			If pvImage_Button_Font IsNot Nothing AndAlso pvImage_Button_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Button_Font.Dispose()
			pvImage_Button_Font = Friend_Index_Image_Button.Font
		End With
		' Only statuses "A", "D" and "H" go on to redraw. For any other status the fonts are
		' already replaced, but the caption, colours and icon keep whatever they last held.
		Select Case dtIndex(pvIndex_Entry - 1).Status
			Case "A", "D", "H"
				'インデックス有効　（削除：正常、削除：警告）
			Case Else
				GoTo Friend_Image_SetUP_Exit
		End Select

		'-------------------------------------------------------
		'インデックス（Button）
		Select Case dtIndex(pvIndex_Entry - 1).Index_Type
			Case "F"
				'　F(F,L) 表示
				Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
			Case "S"
				'　K1(F,L) + 文字(F,L) 表示
				Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(&HD) & Chr(&HA) & dtIndex(pvIndex_Entry - 1).Button_02
				Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
					Case "N"
						'処理なし
					Case "Y"
						Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(&HD) & Chr(&HA) & dtIndex(pvIndex_Entry - 1).Button_04
				End Select
			Case "M"
				'　K3 + 文字 表示
				Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(&HD) & Chr(&HA) & dtIndex(pvIndex_Entry - 1).Button_02
				Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
					Case "N"
						'処理なし
					Case "Y"
						Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(&HD) & Chr(&HA) & dtIndex(pvIndex_Entry - 1).Button_03
				End Select
				Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
					Case "N"
						'処理なし
					Case "Y"
						Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(&HD) & Chr(&HA) & dtIndex(pvIndex_Entry - 1).Button_04
				End Select
			Case "L"
				'　K3 + 文字 表示
				Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(&HD) & Chr(&HA) & dtIndex(pvIndex_Entry - 1).Button_02
				Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
					Case "N"
						'処理なし
					Case "Y"
						Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(&HD) & Chr(&HA) & dtIndex(pvIndex_Entry - 1).Button_03
				End Select
				Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
					Case "N"
						'処理なし
					Case "Y"
						Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(&HD) & Chr(&HA) & dtIndex(pvIndex_Entry - 1).Button_04
				End Select
		End Select
		'-------------------------------------------------------
		'インデックス（ Button ）
		'-------------------------------------------------------
		Select Case dtIndex(pvIndex_Entry - 1).Status
			Case "A"
				'　インデックス有効
				Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
					Case "N"
						Select Case dtIndex(pvIndex_Entry - 1).ID
							Case "F"
								'F+O
								Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
								Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
							Case "L"
								'L+O
								Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
								Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
							Case Else
								Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
								Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
						End Select
					Case "S"
						Friend_Index_Button.BackColor = System.Drawing.Color.FromArgb(
													dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
													dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
													dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
													dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
						Friend_Index_Button.ForeColor = System.Drawing.Color.FromArgb(
													dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
													dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
													dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
													dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
				End Select
			' A held entry ("H") and a deleted one ("D") get fixed theme colours, whatever their
			' colour mode.
			Case "H"
				'　インデックス使用中
				Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
				Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
			Case "D"
				'　インデックス未設定
				Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
				Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
			Case Else
				'　インデックス未設定
				Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
				Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
		End Select
		'-------------------------------------------------------
		'インデックス（ Button Image ）
		'-------------------------------------------------------
		icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

		' Icon priority is: a checked entry shows image 9 of the main form's ImageList, then a
		' deleted entry shows image 7, and only then is Image_ID consulted.
		Select Case dtIndex(pvIndex_Entry - 1).Check
			Case "C"
				Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)     'CheckBox画像設定
				GoTo Friend_Image_SetUP_Exit
		End Select

		Select Case dtIndex(pvIndex_Entry - 1).Status
			Case "D"
				'　インデックス未設定
				Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7) 	'インデックス 未設定 アイコン
				GoTo Friend_Image_SetUP_Exit
		End Select
		' Image_ID chooses which icon table is used, and the 1-based Image_Number picks within it;
		' for example A with number 3 uses dtIcon_ABC(2). An unknown Image_ID clears the image.
		Select Case dtIndex(pvIndex_Entry - 1).Image_ID
			Case "A"
				Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(icon_Entry - 1).Image
			Case "F"
				Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(icon_Entry - 1).Image
			Case "I"
				Friend_Index_Image_Button.BackgroundImage = dtImage(icon_Entry - 1).Image
			Case "P"
				Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(icon_Entry - 1).Image
			Case Else
				Friend_Index_Image_Button.BackgroundImage = Nothing
		End Select
		Exit Sub
Friend_Image_SetUP_Exit:
	End Sub
	'-------------------------------------------------------
	'インデックス、ファイラー等の起動処理
	'-------------------------------------------------------
	Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

		' The click work lives in a separate procedure so that mode "E" can reach it through
		' PerformClick with the same behaviour.
		Call Friend_Index_Button_Click_Proc_Menu()

	End Sub
	Private Sub Friend_Index_Button_Click_Proc_Menu()
		'-------------------------------------------------------
		'ファイル、フォルダ、クリックの処理
		'-------------------------------------------------------
		Select Case dtIndex(pvIndex_Entry - 1).Status
			Case "A", "H"
				Select Case dtIndex(pvIndex_Entry - 1).ID
					Case "F"
						'*** Folder + Open ****
						dtDrop_Index_Status = "N"
						dtDrop_Index_Mode = "P"
						dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
						dtDrop_Index_Entry = 1
						Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
						'-------------------------------------------------------
						'アクセス履歴の登録
						'-------------------------------------------------------
						dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
						Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
						Exit Sub
					Case "L"
						'*** LINK ****
						Try
							' History is recorded only when Process.Start returns without
							' throwing; a failure shows the warning message instead and records
							' nothing.
							Call System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
							'-------------------------------------------------------
							'アクセス履歴の登録
							'-------------------------------------------------------
							dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
							Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

						Catch ex As Exception
							' The warning appears through the short message form, placed at this
							' tile's top and 100 pixels to the right of its left edge.
							dtShort_Mag_Top = Me.Top
							dtShort_Msg_Left = Me.Left + 100
							dtShort_Msg_Width = 350
							dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
								"登録されたショートカットにアクセスできません。"
							Friend_Short_Msg_Form.Friend_Short_Msg_Control()
						End Try

					Case "D"
						'*** FILE ****
						Select Case dtIndex(pvIndex_Entry - 1).Image_ID
							' For Image_ID "P" the file is passed as an argument to the program
							' path stored in dtParg_Icon at the entry's Image_Number. The file
							' path is wrapped in double quotes, so a path with spaces arrives as
							' one argument.
							Case "P"
								dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
								Try
									Call System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
									'-------------------------------------------------------
									'アクセス履歴の登録
									'-------------------------------------------------------
									dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
									Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
								Catch ex As Exception
									dtShort_Mag_Top = Me.Top
									dtShort_Msg_Left = Me.Left + 100
									dtShort_Msg_Width = 350
									dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
										"登録されたファイルにアクセスできません。"
									Friend_Short_Msg_Form.Friend_Short_Msg_Control()
								End Try
							Case Else
								Try
									' Any other file is handed to EXPLORER.EXE as the argument,
									' without added quotes.
									Call System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
									'-------------------------------------------------------
									'アクセス履歴の登録
									'-------------------------------------------------------
									dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
									Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
								Catch ex As Exception
									dtShort_Mag_Top = Me.Top
									dtShort_Msg_Left = Me.Left + 100
									dtShort_Msg_Width = 350
									dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
										"登録されたファイルにアクセスできません。"
									Friend_Short_Msg_Form.Friend_Short_Msg_Control()
								End Try
						End Select
				End Select
			Case "D"
				'*** インデックス未設定 ****
				dtShort_Mag_Top = Me.Top
				dtShort_Msg_Left = Me.Left + 100
				dtShort_Msg_Width = 300
				dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
					"削除されたショートカットです。"
				Friend_Short_Msg_Form.Friend_Short_Msg_Control()
		End Select
		' The close request goes to the main filer form after any launch attempt, successful or
		' not.
		Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
	End Sub
	'-------------------------------------------------------
	'インデックスコメントの 表示 / 非表示
	'-------------------------------------------------------
	Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

		' The check flag toggles between "C" and a single space, and any value other than "C"
		' becomes "C". The new flag is copied into dtFolder_Data_Dmy at the entry's 1-based
		' Folder_Entry, then the icon is redrawn so the checkbox image appears or disappears.
		Dim folder_Entry As Integer
		'-------------------------------------------------------
		'インデックス チェック　処理
		'-------------------------------------------------------
		If dtIndex(pvIndex_Entry - 1).Check = "C" Then
			dtIndex(pvIndex_Entry - 1).Check = " "
		Else
			dtIndex(pvIndex_Entry - 1).Check = "C"
		End If
		'-------------------------------------------------------
		'フォルダーデータへのビットの複写
		'-------------------------------------------------------
		folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
		dtFolder_Data_Dmy(folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

		'-------------------------------------------------------
		'インデックスアイコンの表示
		'-------------------------------------------------------
		Call Friend_Image_SetUP()

	End Sub
	'-------------------------------------------------------
	'インデックスページ変更　サブメニューの起動
	'-------------------------------------------------------
	Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
		' A right click on the image button is handed to the main filer form's procedure, not to
		' this form's own submenu.
		If e.Button = MouseButtons.Right Then
			Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
		End If
	End Sub

	Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
		If e.Button = MouseButtons.Right Then
			Call Friend_Index_Button_MouseDown_Sub_Proc()
		End If
	End Sub
	''' <summary>
	''' The submenu depends on the ID held in dtFolder_Data_Dmy for the entry's folder record, not
	''' on the index entry's own ID, and both the menu and the chosen request travel through shared
	''' globals.
	''' </summary>
	Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
		Dim startInfo As New System.Diagnostics.ProcessStartInfo()
		' The request starts empty, so for an "F" record a close choice, or an ID other than "P"
		' or "F", matches no case in the final Select and nothing runs.
		dtFile_Call_Reqest = ""
		dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
		dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
		dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

		Select Case dtFile_Call_Index_ID
			Case "P"
				'---------------------------------------------------------------
				'右クリックメニッュー要求
				'---------------------------------------------------------------
				Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Cooperation_Input()
				' After the registry read, the menu entry count is set to 8 when
				' drCooperation_Entry is above 0 and to 7 otherwise.
				If drCooperation_Entry > 0 Then
					'各種アプリケーション連携
					dtLeft_Form_Req_Menu_Entry = 8
				Else
					'基本コマンド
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
				dtLeft_Form_Req_Top = Me.Top
				dtLeft_Form_Req_Left = Me.Left + 250
				'---------------------------------------------------------------
				'サブメニューへのコントロール
				'---------------------------------------------------------------
				Call Friend_Left_Menu_Form.ShowDialog()
				'---------------------------------------------------------------
				'サブメニュー選択コマンドの実行
				'---------------------------------------------------------------
				dtFile_Call_Reqest = "Skip"
				' The selection number is one more than the menu index; for example choice 2 is
				' dtLeft_Form_Menu(1), "open in new filer". 0 and 1 leave the request as "Skip",
				' which matches no later case.
				Select Case dtLeft_Form_Select
					Case 0, 1
					Case 2
						dtFile_Call_Reqest = "New Filer"
					Case 3
						dtFile_Call_Reqest = "Goto Filer"
					Case 4
						dtFile_Call_Reqest = "Delete"
						dtFile_Call_Reqest_Msg = "(ファイルの削除)"
					Case 5
						dtFile_Call_Reqest = "Copy"
						dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
					Case 6
						dtFile_Call_Reqest = "ReName"
						dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
					Case 7
						dtFile_Call_Reqest = "Cut"
						dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
					Case 8
						dtFile_Call_Reqest = "Paste"
						dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
				End Select
			Case "F"
				'---------------------------------------------------------------
				'右クリックメニッュー要求
				'---------------------------------------------------------------
				dtLeft_Form_Req_Menu_Entry = 5
				dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
				dtLeft_Form_Menu(1) = "・ファイルの削除　"
				dtLeft_Form_Menu(2) = "・ファイルのコピー　"
				dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
				dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
				dtLeft_Form_Req_Top = Me.Top
				dtLeft_Form_Req_Left = Me.Left + 250
				'---------------------------------------------------------------
				'サブメニューへのコントロール
				'---------------------------------------------------------------
				Call Friend_Left_Menu_Form.ShowDialog()
				'---------------------------------------------------------------
				'サブメニュー選択コマンドの実行
				'---------------------------------------------------------------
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
		End Select

		Select Case dtFile_Call_Reqest
			Case "New Filer"
				' 新しいファイラーの起動
				'-------------------------------------------------------
				'オプション設定へのフォルダの保管
				'-------------------------------------------------------
				dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
				Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
				'-------------------------------------------------------
				'連携アプリケーションの呼び出し要求の作成
				'-------------------------------------------------------
				startInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
				startInfo.Arguments = "2 REG"
				Try
					'-------------------------------------------------------
					'アプリケーションの実行
					'-------------------------------------------------------
					Call System.Diagnostics.Process.Start(startInfo)
				Catch ex As Exception
					dtShort_Mag_Top = Me.Top
					dtShort_Msg_Left = Me.Left + 100
					dtShort_Msg_Width = 350
					dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
										"登録されたフォルダにアクセスできません。"
					Friend_Short_Msg_Form.Friend_Short_Msg_Control()
				End Try
			Case "Goto Filer"
				' 既存のエクスプローラへの移動
				Try
					' This choice opens Explorer on the index entry's own path, not on the folder
					' record's path used by "New Filer".
					Call System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
				Catch ex As Exception
					dtShort_Mag_Top = Me.Top
					dtShort_Msg_Left = Me.Left + 100
					dtShort_Msg_Width = 350
					dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
										"登録されたフォルダにアクセスできません。"
					Friend_Short_Msg_Form.Friend_Short_Msg_Control()
				End Try
			Case "Delete", "Copy", "ReName", "Cut", "Paste"
				'*** FILE　とフォルダーアクセス要求  ****
				Select Case dtFile_Call_Reqest
					Case "ReName"
						'-------------------------------------------------------
						'フォルダ、ファイル リネーム
						'-------------------------------------------------------
						dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
						dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
						dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
						dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
						Friend_Menu_ReName_Form.ShowDialog()
						If dtFile_ReName_File_Name <> "" Then
						Else
							dtFile_Call_Reqest = "SKIP"
							Exit Sub
						End If
					Case "Paste"
						'-------------------------------------------------------
						'フォルダ、ファイル ペースト
						'-------------------------------------------------------
						dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
				End Select
				' The modal file access form carries out the request. When it leaves
				' dtFile_IO_Status as "N", a notice is shown that includes the operation text set
				' above.
				Call Friend_File_Access_Form.ShowDialog()

				If dtFile_IO_Status = "N" Then
					'-------------------------------------------------------
					'インデックスメニューのサブメニュー機能を呼び出しで合った場合のメッセージ
					'-------------------------------------------------------
					dtShort_Mag_Top = Me.Top
					dtShort_Msg_Left = Me.Left + 100
					dtShort_Msg_Width = 350
					dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & Chr(13) & Chr(10) &
									"リクエストを実行しました。"
					Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
				End If
				' Copy and Cut only stage the data and skip the refresh. Delete, ReName and Paste
				' reload the main filer at dtFolder_Call_Path through the same drag-drop route a
				' folder click uses.
				Select Case dtFile_Call_Reqest
					Case "Copy", "Cut", "SKIP"
					Case Else
						'-------------------------------------------------------
						'ファイル、フォルダ　メニューが　ファイラーモードの場合の処理
						'-------------------------------------------------------
						'*** Folder + Open ****
						dtDrop_Index_Status = "N"
						dtDrop_Index_Mode = "P"
						dtDrop_Index_Path = dtFolder_Call_Path
						dtDrop_Index_Entry = 1
						Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
				End Select
		End Select
	End Sub

End Class
