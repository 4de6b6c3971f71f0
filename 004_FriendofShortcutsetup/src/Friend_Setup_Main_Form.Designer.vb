<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Setup_Main_Form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Setup_Main_Form))
        Me.Friend_Main_Version_Label = New System.Windows.Forms.Label()
        Me.Myu_Launcher_Start_Msg_Label_001 = New System.Windows.Forms.Label()
        Me.Myu_Launcher_Start_Msg_Label_003 = New System.Windows.Forms.Label()
        Me.Myu_Launcher_Main_Button = New System.Windows.Forms.Button()
        Me.Myu_Launcher_Start_Msg_Label_002 = New System.Windows.Forms.Label()
        Me.Friend_Main_Copyright_Label = New System.Windows.Forms.Label()
        Me.Friend_Cancel_Button = New System.Windows.Forms.Button()
        Me.Friend_Un_Install_Button = New System.Windows.Forms.Button()
        Me.Friend_Install_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Friend_Main_Version_Label
        '
        Me.Friend_Main_Version_Label.AutoSize = True
        Me.Friend_Main_Version_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Main_Version_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Friend_Main_Version_Label.ForeColor = System.Drawing.Color.White
        Me.Friend_Main_Version_Label.Location = New System.Drawing.Point(22, 9)
        Me.Friend_Main_Version_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Friend_Main_Version_Label.Name = "Friend_Main_Version_Label"
        Me.Friend_Main_Version_Label.Size = New System.Drawing.Size(179, 17)
        Me.Friend_Main_Version_Label.TabIndex = 7
        Me.Friend_Main_Version_Label.Text = "Friend of Shortcut_Label"
        '
        'Myu_Launcher_Start_Msg_Label_001
        '
        Me.Myu_Launcher_Start_Msg_Label_001.AutoSize = True
        Me.Myu_Launcher_Start_Msg_Label_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Myu_Launcher_Start_Msg_Label_001.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Myu_Launcher_Start_Msg_Label_001.ForeColor = System.Drawing.Color.White
        Me.Myu_Launcher_Start_Msg_Label_001.Location = New System.Drawing.Point(16, 26)
        Me.Myu_Launcher_Start_Msg_Label_001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Myu_Launcher_Start_Msg_Label_001.Name = "Myu_Launcher_Start_Msg_Label_001"
        Me.Myu_Launcher_Start_Msg_Label_001.Size = New System.Drawing.Size(560, 85)
        Me.Myu_Launcher_Start_Msg_Label_001.TabIndex = 10
        Me.Myu_Launcher_Start_Msg_Label_001.Text = resources.GetString("Myu_Launcher_Start_Msg_Label_001.Text")
        '
        'Myu_Launcher_Start_Msg_Label_003
        '
        Me.Myu_Launcher_Start_Msg_Label_003.AutoSize = True
        Me.Myu_Launcher_Start_Msg_Label_003.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Myu_Launcher_Start_Msg_Label_003.ForeColor = System.Drawing.Color.Snow
        Me.Myu_Launcher_Start_Msg_Label_003.Location = New System.Drawing.Point(21, 117)
        Me.Myu_Launcher_Start_Msg_Label_003.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Myu_Launcher_Start_Msg_Label_003.Name = "Myu_Launcher_Start_Msg_Label_003"
        Me.Myu_Launcher_Start_Msg_Label_003.Size = New System.Drawing.Size(551, 51)
        Me.Myu_Launcher_Start_Msg_Label_003.TabIndex = 12
        Me.Myu_Launcher_Start_Msg_Label_003.Text = "・本アプリはショートカットゃフォルダ、ファイル、ホームページへのリンク情報をイン" &
    "デックス」に展開します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　リンク情報を展開した「インデックス」" &
    "のクリックで、ショートカッットによるプログラムの起動やフォルダ、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイル、ホームページに直接アクセ" &
    "スできます。"
        '
        'Myu_Launcher_Main_Button
        '
        Me.Myu_Launcher_Main_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Myu_Launcher_Main_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Myu_Launcher_Main_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Myu_Launcher_Main_Button.ForeColor = System.Drawing.Color.Blue
        Me.Myu_Launcher_Main_Button.Location = New System.Drawing.Point(-191, 160)
        Me.Myu_Launcher_Main_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Myu_Launcher_Main_Button.Name = "Myu_Launcher_Main_Button"
        Me.Myu_Launcher_Main_Button.Size = New System.Drawing.Size(85, 75)
        Me.Myu_Launcher_Main_Button.TabIndex = 13
        Me.Myu_Launcher_Main_Button.Text = "Menu"
        Me.Myu_Launcher_Main_Button.UseVisualStyleBackColor = True
        '
        'Myu_Launcher_Start_Msg_Label_002
        '
        Me.Myu_Launcher_Start_Msg_Label_002.AutoSize = True
        Me.Myu_Launcher_Start_Msg_Label_002.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Myu_Launcher_Start_Msg_Label_002.ForeColor = System.Drawing.Color.Snow
        Me.Myu_Launcher_Start_Msg_Label_002.Location = New System.Drawing.Point(15, 257)
        Me.Myu_Launcher_Start_Msg_Label_002.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Myu_Launcher_Start_Msg_Label_002.Name = "Myu_Launcher_Start_Msg_Label_002"
        Me.Myu_Launcher_Start_Msg_Label_002.Size = New System.Drawing.Size(560, 17)
        Me.Myu_Launcher_Start_Msg_Label_002.TabIndex = 14
        Me.Myu_Launcher_Start_Msg_Label_002.Text = "-----------------------------------------------------------------------------------" &
    "---------"
        '
        'Friend_Main_Copyright_Label
        '
        Me.Friend_Main_Copyright_Label.AutoSize = True
        Me.Friend_Main_Copyright_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Main_Copyright_Label.ForeColor = System.Drawing.Color.Snow
        Me.Friend_Main_Copyright_Label.Location = New System.Drawing.Point(13, 311)
        Me.Friend_Main_Copyright_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Friend_Main_Copyright_Label.Name = "Friend_Main_Copyright_Label"
        Me.Friend_Main_Copyright_Label.Size = New System.Drawing.Size(188, 12)
        Me.Friend_Main_Copyright_Label.TabIndex = 15
        Me.Friend_Main_Copyright_Label.Text = "Friend of Shortcut_Copy_Label"
        '
        'Friend_Cancel_Button
        '
        Me.Friend_Cancel_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Cancel_Button.Location = New System.Drawing.Point(362, 274)
        Me.Friend_Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Friend_Cancel_Button.Name = "Friend_Cancel_Button"
        Me.Friend_Cancel_Button.Size = New System.Drawing.Size(120, 30)
        Me.Friend_Cancel_Button.TabIndex = 18
        Me.Friend_Cancel_Button.Text = "Cancel"
        Me.Friend_Cancel_Button.UseVisualStyleBackColor = False
        '
        'Friend_Un_Install_Button
        '
        Me.Friend_Un_Install_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Un_Install_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Un_Install_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Un_Install_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Un_Install_Button.Location = New System.Drawing.Point(235, 274)
        Me.Friend_Un_Install_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Friend_Un_Install_Button.Name = "Friend_Un_Install_Button"
        Me.Friend_Un_Install_Button.Size = New System.Drawing.Size(120, 30)
        Me.Friend_Un_Install_Button.TabIndex = 17
        Me.Friend_Un_Install_Button.Text = "アンインストール"
        Me.Friend_Un_Install_Button.UseVisualStyleBackColor = False
        '
        'Friend_Install_Button
        '
        Me.Friend_Install_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Install_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Install_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Install_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Install_Button.Location = New System.Drawing.Point(109, 274)
        Me.Friend_Install_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Friend_Install_Button.Name = "Friend_Install_Button"
        Me.Friend_Install_Button.Size = New System.Drawing.Size(120, 30)
        Me.Friend_Install_Button.TabIndex = 16
        Me.Friend_Install_Button.Text = "インストール"
        Me.Friend_Install_Button.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Snow
        Me.Label1.Location = New System.Drawing.Point(23, 173)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(292, 17)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "・下のメニューから実行する機能をクリックしてください。"
        '
        'Friend_Setup_Main_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(598, 331)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Friend_Cancel_Button)
        Me.Controls.Add(Me.Friend_Un_Install_Button)
        Me.Controls.Add(Me.Friend_Install_Button)
        Me.Controls.Add(Me.Friend_Main_Copyright_Label)
        Me.Controls.Add(Me.Myu_Launcher_Start_Msg_Label_002)
        Me.Controls.Add(Me.Myu_Launcher_Main_Button)
        Me.Controls.Add(Me.Myu_Launcher_Start_Msg_Label_003)
        Me.Controls.Add(Me.Myu_Launcher_Start_Msg_Label_001)
        Me.Controls.Add(Me.Friend_Main_Version_Label)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Friend_Setup_Main_Form"
        Me.Text = "Friend_Setup_Main_Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Friend_Main_Version_Label As Label
    Friend WithEvents Myu_Launcher_Start_Msg_Label_001 As Label
    Friend WithEvents Myu_Launcher_Start_Msg_Label_003 As Label
    Friend WithEvents Myu_Launcher_Main_Button As Button
    Friend WithEvents Myu_Launcher_Start_Msg_Label_002 As Label
    Friend WithEvents Friend_Main_Copyright_Label As Label
    Friend WithEvents Friend_Cancel_Button As Button
    Friend WithEvents Friend_Un_Install_Button As Button
    Friend WithEvents Friend_Install_Button As Button
    Friend WithEvents Label1 As Label
End Class
