<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Friend_Help_Key_Form
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Help_Key_Form))
        Me.Friend_Help_Key_Form_Close_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Friend_Help_Key_Form_Non_Button = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Friend_Help_Key_Form_Max_Button = New System.Windows.Forms.Button()
        Me.Friend_Help_Key_Form_Mini_Button = New System.Windows.Forms.Button()
        Me.Friend_Help_Key_Form_Taskber_Button = New System.Windows.Forms.Button()
        Me.Friend_of_Shortcut_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Friend_Help_Key_HDR_Button = New System.Windows.Forms.Button()
        Me.Friend_Help_Key_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Help_Key_Form_Close_Button
        '
        Me.Friend_Help_Key_Form_Close_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Help_Key_Form_Close_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Help_Key_Form_Close_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Help_Key_Form_Close_Button.Location = New System.Drawing.Point(290, 0)
        Me.Friend_Help_Key_Form_Close_Button.Name = "Friend_Help_Key_Form_Close_Button"
        Me.Friend_Help_Key_Form_Close_Button.Size = New System.Drawing.Size(60, 28)
        Me.Friend_Help_Key_Form_Close_Button.TabIndex = 5
        Me.Friend_Help_Key_Form_Close_Button.Text = "閉じる"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.Friend_Help_Key_Form_Close_Button, "ショーカットキーのヘルプを閉じます。")
        Me.Friend_Help_Key_Form_Close_Button.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(4, 59)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(341, 534)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Black
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(333, 508)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "メニューバー"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(308, 476)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Black
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(333, 508)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "メンテナンスバー"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(308, 357)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Black
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(333, 508)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "拡張ユーザ①"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(208, 17)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "(２)メニューバー＋ページ選択メニュー"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(171, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "(１)メニューバー＋インデックス"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 321)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(309, 119)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(333, 28)
        Me.Panel2.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gray
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(333, 28)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "＜拡張ユーザ追加のショーカットキー＞"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 102)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "  ＜インデックスのショーカットキー＞" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋I             ]" & Global.Microsoft.VisualBasic.ChrW(12288) & "・インデックス選択モードへの移行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋↑(Up)     ]・イ" &
    "ンデックス上移動" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋↓(Down)]・インデックス下移動" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋Enter       ]・" &
    "インデックス選択（起動）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋←(Left)   ]・インデックス選択モードの解除"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(308, 119)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Black
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(333, 508)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "拡張ユーザ②"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(5, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(292, 102)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "  ＜メンテナンスインデックスのショーカットキー＞" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt+I]・インデックス選択モードへの移行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋↑(Up)      ]" &
    "・インデックス上移動" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋↓(Down) ]・インデックス下移動" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋→(Right) ]・イ" &
    "ンデックス選択又は選択解除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Alt＋←(Left)    ]・インデックスモードの解除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 275)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(335, 119)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = resources.GetString("Label11.Text")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(229, 17)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "(４)メンテナンスバー＋ページ選択メニュー"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(308, 119)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = resources.GetString("Label12.Text")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(192, 17)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "(３)メンテナンスバー＋インデックス"
        '
        'Friend_Help_Key_Form_Non_Button
        '
        Me.Friend_Help_Key_Form_Non_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Help_Key_Form_Non_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Help_Key_Form_Non_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Help_Key_Form_Non_Button.Location = New System.Drawing.Point(120, 0)
        Me.Friend_Help_Key_Form_Non_Button.Name = "Friend_Help_Key_Form_Non_Button"
        Me.Friend_Help_Key_Form_Non_Button.Size = New System.Drawing.Size(170, 28)
        Me.Friend_Help_Key_Form_Non_Button.TabIndex = 4
        Me.Friend_Help_Key_Form_Non_Button.TabStop = False
        Me.Friend_Help_Key_Form_Non_Button.Text = "フォーム移動"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.Friend_Help_Key_Form_Non_Button, "クリックしてマウスを移動するとフォームが移動します。")
        Me.Friend_Help_Key_Form_Non_Button.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Friend_Help_Key_Form_Non_Button)
        Me.Panel1.Controls.Add(Me.Friend_Help_Key_Form_Max_Button)
        Me.Panel1.Controls.Add(Me.Friend_Help_Key_Form_Mini_Button)
        Me.Panel1.Controls.Add(Me.Friend_Help_Key_Form_Taskber_Button)
        Me.Panel1.Controls.Add(Me.Friend_Help_Key_Form_Close_Button)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 28)
        Me.Panel1.TabIndex = 4
        '
        'Friend_Help_Key_Form_Max_Button
        '
        Me.Friend_Help_Key_Form_Max_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Help_Key_Form_Max_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Help_Key_Form_Max_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Help_Key_Form_Max_Button.Location = New System.Drawing.Point(80, 0)
        Me.Friend_Help_Key_Form_Max_Button.Name = "Friend_Help_Key_Form_Max_Button"
        Me.Friend_Help_Key_Form_Max_Button.Size = New System.Drawing.Size(40, 28)
        Me.Friend_Help_Key_Form_Max_Button.TabIndex = 3
        Me.Friend_Help_Key_Form_Max_Button.Text = "□"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.Friend_Help_Key_Form_Max_Button, "拡大表示します。")
        Me.Friend_Help_Key_Form_Max_Button.UseVisualStyleBackColor = False
        '
        'Friend_Help_Key_Form_Mini_Button
        '
        Me.Friend_Help_Key_Form_Mini_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Help_Key_Form_Mini_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Help_Key_Form_Mini_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Help_Key_Form_Mini_Button.Location = New System.Drawing.Point(40, 0)
        Me.Friend_Help_Key_Form_Mini_Button.Name = "Friend_Help_Key_Form_Mini_Button"
        Me.Friend_Help_Key_Form_Mini_Button.Size = New System.Drawing.Size(40, 28)
        Me.Friend_Help_Key_Form_Mini_Button.TabIndex = 2
        Me.Friend_Help_Key_Form_Mini_Button.Text = "＝"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.Friend_Help_Key_Form_Mini_Button, "縮小表示します。")
        Me.Friend_Help_Key_Form_Mini_Button.UseVisualStyleBackColor = False
        '
        'Friend_Help_Key_Form_Taskber_Button
        '
        Me.Friend_Help_Key_Form_Taskber_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Help_Key_Form_Taskber_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Help_Key_Form_Taskber_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Help_Key_Form_Taskber_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Help_Key_Form_Taskber_Button.Name = "Friend_Help_Key_Form_Taskber_Button"
        Me.Friend_Help_Key_Form_Taskber_Button.Size = New System.Drawing.Size(40, 28)
        Me.Friend_Help_Key_Form_Taskber_Button.TabIndex = 1
        Me.Friend_Help_Key_Form_Taskber_Button.Text = "－"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.Friend_Help_Key_Form_Taskber_Button, "タスクバーに格納します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "タスクバーのアイコンをクリックすると元に戻ります。")
        Me.Friend_Help_Key_Form_Taskber_Button.UseVisualStyleBackColor = False
        '
        'Friend_of_Shortcut_ToolTip
        '
        Me.Friend_of_Shortcut_ToolTip.AutoPopDelay = 5000
        Me.Friend_of_Shortcut_ToolTip.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Friend_of_Shortcut_ToolTip.ForeColor = System.Drawing.SystemColors.Info
        Me.Friend_of_Shortcut_ToolTip.InitialDelay = 700
        Me.Friend_of_Shortcut_ToolTip.ReshowDelay = 100
        Me.Friend_of_Shortcut_ToolTip.ToolTipTitle = "Friend_of_Shortcut Key Help"
        '
        'Friend_Help_Key_HDR_Button
        '
        Me.Friend_Help_Key_HDR_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Help_Key_HDR_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Help_Key_HDR_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Help_Key_HDR_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Help_Key_HDR_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Help_Key_HDR_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Help_Key_HDR_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Help_Key_HDR_Button.Name = "Friend_Help_Key_HDR_Button"
        Me.Friend_Help_Key_HDR_Button.Size = New System.Drawing.Size(350, 28)
        Me.Friend_Help_Key_HDR_Button.TabIndex = 0
        Me.Friend_Help_Key_HDR_Button.TabStop = False
        Me.Friend_Help_Key_HDR_Button.Text = "＜Friend Of Shortcut xx-xx ショートカットキー＞"
        Me.Friend_Help_Key_HDR_Button.UseVisualStyleBackColor = False
        '
        'Friend_Help_Key_NotifyIcon
        '
        Me.Friend_Help_Key_NotifyIcon.BalloonTipTitle = "Friend_of_Shortcut_Help_Key"
        Me.Friend_Help_Key_NotifyIcon.Icon = CType(resources.GetObject("Friend_Help_Key_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.Friend_Help_Key_NotifyIcon.Text = "Friend_of_Shortcut_キーヘルプ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリックでタスクトレイから展開します。"
        Me.Friend_Help_Key_NotifyIcon.Visible = True
        '
        'Friend_Help_Key_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(350, 599)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Friend_Help_Key_HDR_Button)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Friend_Help_Key_Form"
        Me.Text = "Friend Of Shurtcat Key Help"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Friend_Help_Key_Form_Close_Button As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Friend_Help_Key_Form_Non_Button As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Friend_Help_Key_Form_Taskber_Button As Button
    Friend WithEvents Friend_Help_Key_Form_Mini_Button As Button
    Friend WithEvents Friend_Help_Key_HDR_Button As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Friend_of_Shortcut_ToolTip As ToolTip
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Friend_Help_Key_Form_Max_Button As Button
    Friend WithEvents Friend_Help_Key_NotifyIcon As NotifyIcon
End Class
