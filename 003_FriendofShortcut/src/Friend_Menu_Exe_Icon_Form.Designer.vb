<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Menu_Exe_Icon_Form
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Menu_Exe_Icon_Form))
        Me.Friend_Menu_Exe_Hdr_Panel = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Friend_Menu_Exe_Icon_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Exe_Term_Button = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Friend_Manu_List_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Friend_Menu_Exe_DOWN_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Exe_HOLD_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Exe_UP_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Exe_ListBox = New System.Windows.Forms.ListBox()
        Me.Friend_Menu_Exe_Delete_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Exe_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Exe_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Friend_Menu_Exe_Path_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Friend_Menu_Exe_Operand_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Menu_Exe_Msg_Label = New System.Windows.Forms.Label()
        Me.Friend_Menu_Exe_Add_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Friend_Menu_Exe_Path_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Menu_Exe_Image_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Friend_Menu_Exe_Kaku_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Menu_App_File_Panel = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Friend_Menu_Exe_FileListBox = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.Friend_Menu_Exe_DriveListBox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.Friend_Menu_Exe_DirListBox = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.Friend_Tool_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Menu_Exe_Hdr_Panel.SuspendLayout()
        Me.Friend_Manu_List_GroupBox.SuspendLayout()
        Me.Friend_Menu_Exe_GroupBox.SuspendLayout()
        CType(Me.Friend_Menu_Exe_Image_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Friend_Menu_App_File_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Menu_Exe_Hdr_Panel
        '
        Me.Friend_Menu_Exe_Hdr_Panel.Controls.Add(Me.Label3)
        Me.Friend_Menu_Exe_Hdr_Panel.Controls.Add(Me.Friend_Menu_Exe_Icon_Button)
        Me.Friend_Menu_Exe_Hdr_Panel.Controls.Add(Me.Friend_Menu_Exe_Term_Button)
        Me.Friend_Menu_Exe_Hdr_Panel.Controls.Add(Me.Panel2)
        Me.Friend_Menu_Exe_Hdr_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Exe_Hdr_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Menu_Exe_Hdr_Panel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Hdr_Panel.Name = "Friend_Menu_Exe_Hdr_Panel"
        Me.Friend_Menu_Exe_Hdr_Panel.Size = New System.Drawing.Size(411, 28)
        Me.Friend_Menu_Exe_Hdr_Panel.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(75, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(219, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "＜拡張子と起動アプリケーションの設定＞"
        '
        'Friend_Menu_Exe_Icon_Button
        '
        Me.Friend_Menu_Exe_Icon_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Icon_Button.BackgroundImage = My.Resources.Resources.Shortcut_Form_Main_32
        Me.Friend_Menu_Exe_Icon_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Menu_Exe_Icon_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Menu_Exe_Icon_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Exe_Icon_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Icon_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Menu_Exe_Icon_Button.Name = "Friend_Menu_Exe_Icon_Button"
        Me.Friend_Menu_Exe_Icon_Button.Size = New System.Drawing.Size(28, 28)
        Me.Friend_Menu_Exe_Icon_Button.TabIndex = 0
        Me.Friend_Menu_Exe_Icon_Button.TabStop = False
        Me.Friend_Menu_Exe_Icon_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Exe_Term_Button
        '
        Me.Friend_Menu_Exe_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Term_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Menu_Exe_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Exe_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_Term_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Term_Button.Location = New System.Drawing.Point(335, 0)
        Me.Friend_Menu_Exe_Term_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Term_Button.Name = "Friend_Menu_Exe_Term_Button"
        Me.Friend_Menu_Exe_Term_Button.Size = New System.Drawing.Size(69, 28)
        Me.Friend_Menu_Exe_Term_Button.TabIndex = 1
        Me.Friend_Menu_Exe_Term_Button.Text = "閉じる"
        Me.Friend_Menu_Exe_Term_Button.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(404, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(7, 28)
        Me.Panel2.TabIndex = 0
        '
        'Friend_Manu_List_GroupBox
        '
        Me.Friend_Manu_List_GroupBox.Controls.Add(Me.Friend_Menu_Exe_DOWN_Button)
        Me.Friend_Manu_List_GroupBox.Controls.Add(Me.Friend_Menu_Exe_HOLD_Button)
        Me.Friend_Manu_List_GroupBox.Controls.Add(Me.Friend_Menu_Exe_UP_Button)
        Me.Friend_Manu_List_GroupBox.Controls.Add(Me.Friend_Menu_Exe_ListBox)
        Me.Friend_Manu_List_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Manu_List_GroupBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Manu_List_GroupBox.Location = New System.Drawing.Point(4, 35)
        Me.Friend_Manu_List_GroupBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Manu_List_GroupBox.Name = "Friend_Manu_List_GroupBox"
        Me.Friend_Manu_List_GroupBox.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Manu_List_GroupBox.Size = New System.Drawing.Size(404, 142)
        Me.Friend_Manu_List_GroupBox.TabIndex = 1
        Me.Friend_Manu_List_GroupBox.TabStop = False
        Me.Friend_Manu_List_GroupBox.Text = "＜拡張子とアプリケーション＞"
        '
        'Friend_Menu_Exe_DOWN_Button
        '
        Me.Friend_Menu_Exe_DOWN_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_DOWN_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Exe_DOWN_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_DOWN_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_DOWN_Button.Location = New System.Drawing.Point(357, 87)
        Me.Friend_Menu_Exe_DOWN_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_DOWN_Button.Name = "Friend_Menu_Exe_DOWN_Button"
        Me.Friend_Menu_Exe_DOWN_Button.Size = New System.Drawing.Size(42, 23)
        Me.Friend_Menu_Exe_DOWN_Button.TabIndex = 4
        Me.Friend_Menu_Exe_DOWN_Button.Text = "↓"
        Me.Friend_Menu_Exe_DOWN_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Exe_HOLD_Button
        '
        Me.Friend_Menu_Exe_HOLD_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_HOLD_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Exe_HOLD_Button.Font = New System.Drawing.Font("MS UI Gothic", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_HOLD_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_HOLD_Button.Location = New System.Drawing.Point(357, 60)
        Me.Friend_Menu_Exe_HOLD_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_HOLD_Button.Name = "Friend_Menu_Exe_HOLD_Button"
        Me.Friend_Menu_Exe_HOLD_Button.Size = New System.Drawing.Size(42, 23)
        Me.Friend_Menu_Exe_HOLD_Button.TabIndex = 3
        Me.Friend_Menu_Exe_HOLD_Button.Text = "HOLD"
        Me.Friend_Menu_Exe_HOLD_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Exe_UP_Button
        '
        Me.Friend_Menu_Exe_UP_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_UP_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Exe_UP_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_UP_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_UP_Button.Location = New System.Drawing.Point(357, 32)
        Me.Friend_Menu_Exe_UP_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_UP_Button.Name = "Friend_Menu_Exe_UP_Button"
        Me.Friend_Menu_Exe_UP_Button.Size = New System.Drawing.Size(42, 23)
        Me.Friend_Menu_Exe_UP_Button.TabIndex = 2
        Me.Friend_Menu_Exe_UP_Button.Text = "↑"
        Me.Friend_Menu_Exe_UP_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Exe_ListBox
        '
        Me.Friend_Menu_Exe_ListBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_ListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Friend_Menu_Exe_ListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_ListBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_ListBox.FormattingEnabled = True
        Me.Friend_Menu_Exe_ListBox.Location = New System.Drawing.Point(9, 16)
        Me.Friend_Menu_Exe_ListBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_ListBox.Name = "Friend_Menu_Exe_ListBox"
        Me.Friend_Menu_Exe_ListBox.Size = New System.Drawing.Size(345, 119)
        Me.Friend_Menu_Exe_ListBox.TabIndex = 0
        '
        'Friend_Menu_Exe_Delete_Button
        '
        Me.Friend_Menu_Exe_Delete_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Delete_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Exe_Delete_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_Delete_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Delete_Button.Location = New System.Drawing.Point(321, 32)
        Me.Friend_Menu_Exe_Delete_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Delete_Button.Name = "Friend_Menu_Exe_Delete_Button"
        Me.Friend_Menu_Exe_Delete_Button.Size = New System.Drawing.Size(61, 23)
        Me.Friend_Menu_Exe_Delete_Button.TabIndex = 8
        Me.Friend_Menu_Exe_Delete_Button.Text = "削除"
        Me.Friend_Menu_Exe_Delete_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Exe_Update_Button
        '
        Me.Friend_Menu_Exe_Update_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Exe_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_Update_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Update_Button.Location = New System.Drawing.Point(258, 32)
        Me.Friend_Menu_Exe_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Update_Button.Name = "Friend_Menu_Exe_Update_Button"
        Me.Friend_Menu_Exe_Update_Button.Size = New System.Drawing.Size(61, 23)
        Me.Friend_Menu_Exe_Update_Button.TabIndex = 7
        Me.Friend_Menu_Exe_Update_Button.Text = "更新"
        Me.Friend_Menu_Exe_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Exe_GroupBox
        '
        Me.Friend_Menu_Exe_GroupBox.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Path_CheckBox)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Label4)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Operand_TextBox)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Delete_Button)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Msg_Label)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Update_Button)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Add_Button)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Label1)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Path_TextBox)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Image_PictureBox)
        Me.Friend_Menu_Exe_GroupBox.Controls.Add(Me.Friend_Menu_Exe_Kaku_TextBox)
        Me.Friend_Menu_Exe_GroupBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_GroupBox.Location = New System.Drawing.Point(4, 185)
        Me.Friend_Menu_Exe_GroupBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_GroupBox.Name = "Friend_Menu_Exe_GroupBox"
        Me.Friend_Menu_Exe_GroupBox.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_GroupBox.Size = New System.Drawing.Size(404, 132)
        Me.Friend_Menu_Exe_GroupBox.TabIndex = 2
        Me.Friend_Menu_Exe_GroupBox.TabStop = False
        Me.Friend_Menu_Exe_GroupBox.Text = "＜拡張子とアプリケーションの追加・更新・削除＞"
        '
        'Friend_Menu_Exe_Path_CheckBox
        '
        Me.Friend_Menu_Exe_Path_CheckBox.AutoSize = True
        Me.Friend_Menu_Exe_Path_CheckBox.Location = New System.Drawing.Point(59, 108)
        Me.Friend_Menu_Exe_Path_CheckBox.Name = "Friend_Menu_Exe_Path_CheckBox"
        Me.Friend_Menu_Exe_Path_CheckBox.Size = New System.Drawing.Size(83, 16)
        Me.Friend_Menu_Exe_Path_CheckBox.TabIndex = 12
        Me.Friend_Menu_Exe_Path_CheckBox.Text = "ファイルパス"
        Me.Friend_Menu_Exe_Path_CheckBox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(24, 110)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "引数"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Friend_Menu_Exe_Operand_TextBox
        '
        Me.Friend_Menu_Exe_Operand_TextBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Operand_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Friend_Menu_Exe_Operand_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_Operand_TextBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Operand_TextBox.Location = New System.Drawing.Point(149, 105)
        Me.Friend_Menu_Exe_Operand_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Operand_TextBox.Name = "Friend_Menu_Exe_Operand_TextBox"
        Me.Friend_Menu_Exe_Operand_TextBox.Size = New System.Drawing.Size(251, 20)
        Me.Friend_Menu_Exe_Operand_TextBox.TabIndex = 10
        Me.Friend_Menu_Exe_Operand_TextBox.Text = """%1"" "
        '
        'Friend_Menu_Exe_Msg_Label
        '
        Me.Friend_Menu_Exe_Msg_Label.AutoSize = True
        Me.Friend_Menu_Exe_Msg_Label.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Exe_Msg_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_Msg_Label.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Msg_Label.Location = New System.Drawing.Point(15, 17)
        Me.Friend_Menu_Exe_Msg_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Friend_Menu_Exe_Msg_Label.Name = "Friend_Menu_Exe_Msg_Label"
        Me.Friend_Menu_Exe_Msg_Label.Size = New System.Drawing.Size(19, 12)
        Me.Friend_Menu_Exe_Msg_Label.TabIndex = 5
        Me.Friend_Menu_Exe_Msg_Label.Text = "La"
        '
        'Friend_Menu_Exe_Add_Button
        '
        Me.Friend_Menu_Exe_Add_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Add_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Exe_Add_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_Add_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Add_Button.Location = New System.Drawing.Point(195, 32)
        Me.Friend_Menu_Exe_Add_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Add_Button.Name = "Friend_Menu_Exe_Add_Button"
        Me.Friend_Menu_Exe_Add_Button.Size = New System.Drawing.Size(61, 23)
        Me.Friend_Menu_Exe_Add_Button.TabIndex = 6
        Me.Friend_Menu_Exe_Add_Button.Text = "追加"
        Me.Friend_Menu_Exe_Add_Button.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 40)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "拡張子"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Friend_Menu_Exe_Path_TextBox
        '
        Me.Friend_Menu_Exe_Path_TextBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Path_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Friend_Menu_Exe_Path_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_Path_TextBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Path_TextBox.Location = New System.Drawing.Point(59, 59)
        Me.Friend_Menu_Exe_Path_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Path_TextBox.Multiline = True
        Me.Friend_Menu_Exe_Path_TextBox.Name = "Friend_Menu_Exe_Path_TextBox"
        Me.Friend_Menu_Exe_Path_TextBox.ReadOnly = True
        Me.Friend_Menu_Exe_Path_TextBox.Size = New System.Drawing.Size(340, 42)
        Me.Friend_Menu_Exe_Path_TextBox.TabIndex = 9
        '
        'Friend_Menu_Exe_Image_PictureBox
        '
        Me.Friend_Menu_Exe_Image_PictureBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Image_PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Menu_Exe_Image_PictureBox.Location = New System.Drawing.Point(13, 62)
        Me.Friend_Menu_Exe_Image_PictureBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Image_PictureBox.Name = "Friend_Menu_Exe_Image_PictureBox"
        Me.Friend_Menu_Exe_Image_PictureBox.Size = New System.Drawing.Size(36, 36)
        Me.Friend_Menu_Exe_Image_PictureBox.TabIndex = 1
        Me.Friend_Menu_Exe_Image_PictureBox.TabStop = False
        '
        'Friend_Menu_Exe_Kaku_TextBox
        '
        Me.Friend_Menu_Exe_Kaku_TextBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_Kaku_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Friend_Menu_Exe_Kaku_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_Kaku_TextBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_Kaku_TextBox.Location = New System.Drawing.Point(59, 35)
        Me.Friend_Menu_Exe_Kaku_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_Exe_Kaku_TextBox.Name = "Friend_Menu_Exe_Kaku_TextBox"
        Me.Friend_Menu_Exe_Kaku_TextBox.Size = New System.Drawing.Size(71, 20)
        Me.Friend_Menu_Exe_Kaku_TextBox.TabIndex = 5
        Me.Friend_Menu_Exe_Kaku_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Friend_Menu_App_File_Panel
        '
        Me.Friend_Menu_App_File_Panel.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_App_File_Panel.Controls.Add(Me.Label2)
        Me.Friend_Menu_App_File_Panel.Controls.Add(Me.Friend_Menu_Exe_FileListBox)
        Me.Friend_Menu_App_File_Panel.Controls.Add(Me.Friend_Menu_Exe_DriveListBox)
        Me.Friend_Menu_App_File_Panel.Controls.Add(Me.Friend_Menu_Exe_DirListBox)
        Me.Friend_Menu_App_File_Panel.Location = New System.Drawing.Point(4, 320)
        Me.Friend_Menu_App_File_Panel.Name = "Friend_Menu_App_File_Panel"
        Me.Friend_Menu_App_File_Panel.Size = New System.Drawing.Size(404, 243)
        Me.Friend_Menu_App_File_Panel.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(204, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "＜起動アプリケーションの選択＞"
        '
        'Friend_Menu_Exe_FileListBox
        '
        Me.Friend_Menu_Exe_FileListBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_FileListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_FileListBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_FileListBox.FormattingEnabled = True
        Me.Friend_Menu_Exe_FileListBox.Location = New System.Drawing.Point(183, 29)
        Me.Friend_Menu_Exe_FileListBox.Name = "Friend_Menu_Exe_FileListBox"
        Me.Friend_Menu_Exe_FileListBox.Pattern = "*.exe"
        Me.Friend_Menu_Exe_FileListBox.Size = New System.Drawing.Size(219, 212)
        Me.Friend_Menu_Exe_FileListBox.TabIndex = 13
        '
        'Friend_Menu_Exe_DriveListBox
        '
        Me.Friend_Menu_Exe_DriveListBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_DriveListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_DriveListBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_DriveListBox.FormattingEnabled = True
        Me.Friend_Menu_Exe_DriveListBox.Location = New System.Drawing.Point(1, 3)
        Me.Friend_Menu_Exe_DriveListBox.Name = "Friend_Menu_Exe_DriveListBox"
        Me.Friend_Menu_Exe_DriveListBox.Size = New System.Drawing.Size(179, 21)
        Me.Friend_Menu_Exe_DriveListBox.TabIndex = 11
        '
        'Friend_Menu_Exe_DirListBox
        '
        Me.Friend_Menu_Exe_DirListBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Exe_DirListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Exe_DirListBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Exe_DirListBox.FormattingEnabled = True
        Me.Friend_Menu_Exe_DirListBox.IntegralHeight = False
        Me.Friend_Menu_Exe_DirListBox.Location = New System.Drawing.Point(1, 29)
        Me.Friend_Menu_Exe_DirListBox.Name = "Friend_Menu_Exe_DirListBox"
        Me.Friend_Menu_Exe_DirListBox.Size = New System.Drawing.Size(179, 213)
        Me.Friend_Menu_Exe_DirListBox.TabIndex = 12
        '
        'Friend_Tool_Msg_Timer
        '
        '
        'Friend_Menu_Exe_Icon_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(411, 570)
        Me.Controls.Add(Me.Friend_Menu_App_File_Panel)
        Me.Controls.Add(Me.Friend_Menu_Exe_GroupBox)
        Me.Controls.Add(Me.Friend_Manu_List_GroupBox)
        Me.Controls.Add(Me.Friend_Menu_Exe_Hdr_Panel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Friend_Menu_Exe_Icon_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Menu_Exe_Icon_Form"
        Me.Friend_Menu_Exe_Hdr_Panel.ResumeLayout(False)
        Me.Friend_Menu_Exe_Hdr_Panel.PerformLayout()
        Me.Friend_Manu_List_GroupBox.ResumeLayout(False)
        Me.Friend_Menu_Exe_GroupBox.ResumeLayout(False)
        Me.Friend_Menu_Exe_GroupBox.PerformLayout()
        CType(Me.Friend_Menu_Exe_Image_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Friend_Menu_App_File_Panel.ResumeLayout(False)
        Me.Friend_Menu_App_File_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Friend_Menu_Exe_Hdr_Panel As Panel
    Friend WithEvents Friend_Menu_Exe_Term_Button As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Friend_Manu_List_GroupBox As GroupBox
    Friend WithEvents Friend_Menu_Exe_Delete_Button As Button
    Friend WithEvents Friend_Menu_Exe_Update_Button As Button
    Friend WithEvents Friend_Menu_Exe_ListBox As ListBox
    Friend WithEvents Friend_Menu_Exe_GroupBox As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Friend_Menu_Exe_Path_TextBox As TextBox
    Friend WithEvents Friend_Menu_Exe_Image_PictureBox As PictureBox
    Friend WithEvents Friend_Menu_Exe_Kaku_TextBox As TextBox
    Friend WithEvents Friend_Menu_Exe_Msg_Label As Label
    Friend WithEvents Friend_Menu_Exe_Icon_Button As Button
    Friend WithEvents Friend_Menu_App_File_Panel As Panel
    Friend WithEvents Friend_Menu_Exe_DriveListBox As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents Friend_Menu_Exe_DirListBox As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents Friend_Menu_Exe_FileListBox As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents Friend_Menu_Exe_Operand_TextBox As TextBox
    Friend WithEvents Friend_Menu_Exe_DOWN_Button As Button
    Friend WithEvents Friend_Menu_Exe_HOLD_Button As Button
    Friend WithEvents Friend_Menu_Exe_UP_Button As Button
    Friend WithEvents Friend_Menu_Exe_Add_Button As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Friend_Menu_Exe_Path_CheckBox As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Friend_Tool_Msg_Timer As Timer
End Class
