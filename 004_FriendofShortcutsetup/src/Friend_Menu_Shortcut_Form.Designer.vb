Imports Microsoft.Win32
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Menu_Shortcut_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Menu_Shortcut_Form))
        Me.Myu_Launcher_Start_Msg_Label_001 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Friend_Shortcut_DesktopBackground_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Shortcut_Drive_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Shortcut_Directory_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Shortcut_exefile_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Shortcut_Linkfile_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Menu_Shortcut_Setup_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Shortcut_Cancel_Button = New System.Windows.Forms.Button()
        Me.Setup_Copyright_Label = New System.Windows.Forms.Label()
        Me.Setup_Vergion_Label = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Myu_Launcher_Start_Msg_Label_001
        '
        Me.Myu_Launcher_Start_Msg_Label_001.AutoSize = True
        Me.Myu_Launcher_Start_Msg_Label_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Myu_Launcher_Start_Msg_Label_001.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Myu_Launcher_Start_Msg_Label_001.ForeColor = System.Drawing.Color.White
        Me.Myu_Launcher_Start_Msg_Label_001.Location = New System.Drawing.Point(23, 28)
        Me.Myu_Launcher_Start_Msg_Label_001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Myu_Launcher_Start_Msg_Label_001.Name = "Myu_Launcher_Start_Msg_Label_001"
        Me.Myu_Launcher_Start_Msg_Label_001.Size = New System.Drawing.Size(560, 68)
        Me.Myu_Launcher_Start_Msg_Label_001.TabIndex = 11
        Me.Myu_Launcher_Start_Msg_Label_001.Text = resources.GetString("Myu_Launcher_Start_Msg_Label_001.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "＜コンテキストメニューの設定＞"
        '
        'Friend_Shortcut_DesktopBackground_CheckBox
        '
        Me.Friend_Shortcut_DesktopBackground_CheckBox.AutoSize = True
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Checked = True
        Me.Friend_Shortcut_DesktopBackground_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Enabled = False
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Location = New System.Drawing.Point(53, 152)
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Name = "Friend_Shortcut_DesktopBackground_CheckBox"
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Friend_Shortcut_DesktopBackground_CheckBox.TabIndex = 13
        Me.Friend_Shortcut_DesktopBackground_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Shortcut_Drive_CheckBox
        '
        Me.Friend_Shortcut_Drive_CheckBox.AutoSize = True
        Me.Friend_Shortcut_Drive_CheckBox.Location = New System.Drawing.Point(53, 200)
        Me.Friend_Shortcut_Drive_CheckBox.Name = "Friend_Shortcut_Drive_CheckBox"
        Me.Friend_Shortcut_Drive_CheckBox.Size = New System.Drawing.Size(349, 16)
        Me.Friend_Shortcut_Drive_CheckBox.TabIndex = 14
        Me.Friend_Shortcut_Drive_CheckBox.Text = "ドライブの右クリックメニューに「[Friend_of_Filer]で開く」を追加"
        Me.Friend_Shortcut_Drive_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Shortcut_Directory_CheckBox
        '
        Me.Friend_Shortcut_Directory_CheckBox.AutoSize = True
        Me.Friend_Shortcut_Directory_CheckBox.Location = New System.Drawing.Point(53, 225)
        Me.Friend_Shortcut_Directory_CheckBox.Name = "Friend_Shortcut_Directory_CheckBox"
        Me.Friend_Shortcut_Directory_CheckBox.Size = New System.Drawing.Size(360, 16)
        Me.Friend_Shortcut_Directory_CheckBox.TabIndex = 15
        Me.Friend_Shortcut_Directory_CheckBox.Text = "フォルダーの右クリックメニューに「[Friend_of_Filer]で開く」を追加"
        Me.Friend_Shortcut_Directory_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Shortcut_exefile_CheckBox
        '
        Me.Friend_Shortcut_exefile_CheckBox.AutoSize = True
        Me.Friend_Shortcut_exefile_CheckBox.Location = New System.Drawing.Point(53, 250)
        Me.Friend_Shortcut_exefile_CheckBox.Name = "Friend_Shortcut_exefile_CheckBox"
        Me.Friend_Shortcut_exefile_CheckBox.Size = New System.Drawing.Size(441, 16)
        Me.Friend_Shortcut_exefile_CheckBox.TabIndex = 16
        Me.Friend_Shortcut_exefile_CheckBox.Text = "exe及びそのショートカットの右クリックメニューに「[Friend_of_Filer]で開く」を追加"
        Me.Friend_Shortcut_exefile_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Shortcut_Linkfile_CheckBox
        '
        Me.Friend_Shortcut_Linkfile_CheckBox.AutoSize = True
        Me.Friend_Shortcut_Linkfile_CheckBox.Location = New System.Drawing.Point(53, 275)
        Me.Friend_Shortcut_Linkfile_CheckBox.Name = "Friend_Shortcut_Linkfile_CheckBox"
        Me.Friend_Shortcut_Linkfile_CheckBox.Size = New System.Drawing.Size(375, 16)
        Me.Friend_Shortcut_Linkfile_CheckBox.TabIndex = 17
        Me.Friend_Shortcut_Linkfile_CheckBox.Text = "ショートカットの右クリックメニューに「[Friend_of_Filer]で開く」を追加"
        Me.Friend_Shortcut_Linkfile_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Shortcut_Setup_Button
        '
        Me.Friend_Menu_Shortcut_Setup_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Shortcut_Setup_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Shortcut_Setup_Button.ForeColor = System.Drawing.Color.Snow
        Me.Friend_Menu_Shortcut_Setup_Button.Location = New System.Drawing.Point(199, 312)
        Me.Friend_Menu_Shortcut_Setup_Button.Name = "Friend_Menu_Shortcut_Setup_Button"
        Me.Friend_Menu_Shortcut_Setup_Button.Size = New System.Drawing.Size(89, 28)
        Me.Friend_Menu_Shortcut_Setup_Button.TabIndex = 18
        Me.Friend_Menu_Shortcut_Setup_Button.Text = "設定"
        Me.Friend_Menu_Shortcut_Setup_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Shortcut_Cancel_Button
        '
        Me.Friend_Menu_Shortcut_Cancel_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Shortcut_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Shortcut_Cancel_Button.ForeColor = System.Drawing.Color.Snow
        Me.Friend_Menu_Shortcut_Cancel_Button.Location = New System.Drawing.Point(294, 312)
        Me.Friend_Menu_Shortcut_Cancel_Button.Name = "Friend_Menu_Shortcut_Cancel_Button"
        Me.Friend_Menu_Shortcut_Cancel_Button.Size = New System.Drawing.Size(89, 28)
        Me.Friend_Menu_Shortcut_Cancel_Button.TabIndex = 19
        Me.Friend_Menu_Shortcut_Cancel_Button.Text = "Cancel"
        Me.Friend_Menu_Shortcut_Cancel_Button.UseVisualStyleBackColor = False
        '
        'Setup_Copyright_Label
        '
        Me.Setup_Copyright_Label.AutoSize = True
        Me.Setup_Copyright_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Setup_Copyright_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Setup_Copyright_Label.Location = New System.Drawing.Point(12, 349)
        Me.Setup_Copyright_Label.Name = "Setup_Copyright_Label"
        Me.Setup_Copyright_Label.Size = New System.Drawing.Size(49, 15)
        Me.Setup_Copyright_Label.TabIndex = 20
        Me.Setup_Copyright_Label.Text = "Label2"
        '
        'Setup_Vergion_Label
        '
        Me.Setup_Vergion_Label.AutoSize = True
        Me.Setup_Vergion_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Setup_Vergion_Label.ForeColor = System.Drawing.Color.White
        Me.Setup_Vergion_Label.Location = New System.Drawing.Point(12, 11)
        Me.Setup_Vergion_Label.Name = "Setup_Vergion_Label"
        Me.Setup_Vergion_Label.Size = New System.Drawing.Size(54, 17)
        Me.Setup_Vergion_Label.TabIndex = 21
        Me.Setup_Vergion_Label.Text = "Label3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(59, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(467, 12)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "設定するコンテキストメニュー (右クリックメニュー)をチェックして「設定」をクリックして下さい。 "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(70, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(457, 12)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "ディスクトップ（何もない所）の右クリックメニューに「[Friend_of_Shortcut]の起動」を追加"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(70, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(434, 12)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "ディスクトップ（何もない所）の右クリックメニューに「[Friend_of_Filer]の起動」を追加"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(53, 176)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 25
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Shortcut_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(619, 370)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Setup_Vergion_Label)
        Me.Controls.Add(Me.Setup_Copyright_Label)
        Me.Controls.Add(Me.Friend_Menu_Shortcut_Cancel_Button)
        Me.Controls.Add(Me.Friend_Menu_Shortcut_Setup_Button)
        Me.Controls.Add(Me.Friend_Shortcut_Linkfile_CheckBox)
        Me.Controls.Add(Me.Friend_Shortcut_exefile_CheckBox)
        Me.Controls.Add(Me.Friend_Shortcut_Directory_CheckBox)
        Me.Controls.Add(Me.Friend_Shortcut_Drive_CheckBox)
        Me.Controls.Add(Me.Friend_Shortcut_DesktopBackground_CheckBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Myu_Launcher_Start_Msg_Label_001)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Friend_Menu_Shortcut_Form"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Friend_Menu_Shortcut_Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Myu_Launcher_Start_Msg_Label_001 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Friend_Shortcut_DesktopBackground_CheckBox As CheckBox
    Friend WithEvents Friend_Shortcut_Drive_CheckBox As CheckBox
    Friend WithEvents Friend_Shortcut_Directory_CheckBox As CheckBox
    Friend WithEvents Friend_Shortcut_exefile_CheckBox As CheckBox
    Friend WithEvents Friend_Shortcut_Linkfile_CheckBox As CheckBox
    Friend WithEvents Friend_Menu_Shortcut_Setup_Button As Button
    Friend WithEvents Friend_Menu_Shortcut_Cancel_Button As Button
    Friend WithEvents Setup_Copyright_Label As Label
    Friend WithEvents Setup_Vergion_Label As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CheckBox1 As CheckBox
End Class
