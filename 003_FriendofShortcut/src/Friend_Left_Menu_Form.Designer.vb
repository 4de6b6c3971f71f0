<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Left_Menu_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Left_Menu_Form))
        Me.Friend_Menu_Button_011 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_010 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_009 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_008 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_007 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_006 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_005 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_004 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_002 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_001 = New System.Windows.Forms.Button()
        Me.Friend_Menu_Button_003 = New System.Windows.Forms.Button()
        Me.Friend_Left_Menu_Close_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Title_TextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Friend_Menu_Button_011
        '
        Me.Friend_Menu_Button_011.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_011.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_011.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_011.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_011.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_011.Location = New System.Drawing.Point(2, 303)
        Me.Friend_Menu_Button_011.Name = "Friend_Menu_Button_011"
        Me.Friend_Menu_Button_011.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_011.TabIndex = 10
        Me.Friend_Menu_Button_011.Text = "HELP"
        Me.Friend_Menu_Button_011.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_011.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_010
        '
        Me.Friend_Menu_Button_010.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_010.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_010.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_010.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_010.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_010.Location = New System.Drawing.Point(2, 275)
        Me.Friend_Menu_Button_010.Name = "Friend_Menu_Button_010"
        Me.Friend_Menu_Button_010.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_010.TabIndex = 9
        Me.Friend_Menu_Button_010.Text = "HELP"
        Me.Friend_Menu_Button_010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_010.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_009
        '
        Me.Friend_Menu_Button_009.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_009.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_009.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_009.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_009.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_009.Location = New System.Drawing.Point(2, 247)
        Me.Friend_Menu_Button_009.Name = "Friend_Menu_Button_009"
        Me.Friend_Menu_Button_009.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_009.TabIndex = 8
        Me.Friend_Menu_Button_009.Text = "HELP"
        Me.Friend_Menu_Button_009.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_009.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_008
        '
        Me.Friend_Menu_Button_008.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_008.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_008.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_008.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_008.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_008.Location = New System.Drawing.Point(2, 219)
        Me.Friend_Menu_Button_008.Name = "Friend_Menu_Button_008"
        Me.Friend_Menu_Button_008.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_008.TabIndex = 7
        Me.Friend_Menu_Button_008.Text = "HELP"
        Me.Friend_Menu_Button_008.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_008.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_007
        '
        Me.Friend_Menu_Button_007.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_007.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_007.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_007.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_007.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_007.Location = New System.Drawing.Point(2, 191)
        Me.Friend_Menu_Button_007.Name = "Friend_Menu_Button_007"
        Me.Friend_Menu_Button_007.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_007.TabIndex = 6
        Me.Friend_Menu_Button_007.Text = "HELP"
        Me.Friend_Menu_Button_007.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_007.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_006
        '
        Me.Friend_Menu_Button_006.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_006.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_006.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_006.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_006.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_006.Location = New System.Drawing.Point(2, 163)
        Me.Friend_Menu_Button_006.Name = "Friend_Menu_Button_006"
        Me.Friend_Menu_Button_006.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_006.TabIndex = 5
        Me.Friend_Menu_Button_006.Text = "HELP"
        Me.Friend_Menu_Button_006.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_006.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_005
        '
        Me.Friend_Menu_Button_005.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_005.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_005.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_005.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_005.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_005.Location = New System.Drawing.Point(2, 135)
        Me.Friend_Menu_Button_005.Name = "Friend_Menu_Button_005"
        Me.Friend_Menu_Button_005.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_005.TabIndex = 4
        Me.Friend_Menu_Button_005.Text = "HELP"
        Me.Friend_Menu_Button_005.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_005.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_004
        '
        Me.Friend_Menu_Button_004.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_004.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_004.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_004.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_004.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_004.Location = New System.Drawing.Point(2, 107)
        Me.Friend_Menu_Button_004.Name = "Friend_Menu_Button_004"
        Me.Friend_Menu_Button_004.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_004.TabIndex = 3
        Me.Friend_Menu_Button_004.Text = "HELP"
        Me.Friend_Menu_Button_004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_004.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_002
        '
        Me.Friend_Menu_Button_002.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_002.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_002.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_002.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_002.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_002.Location = New System.Drawing.Point(2, 51)
        Me.Friend_Menu_Button_002.Name = "Friend_Menu_Button_002"
        Me.Friend_Menu_Button_002.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_002.TabIndex = 1
        Me.Friend_Menu_Button_002.Text = "HELP"
        Me.Friend_Menu_Button_002.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_002.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_001
        '
        Me.Friend_Menu_Button_001.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_001.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_001.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_001.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_001.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_001.Location = New System.Drawing.Point(2, 23)
        Me.Friend_Menu_Button_001.Name = "Friend_Menu_Button_001"
        Me.Friend_Menu_Button_001.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_001.TabIndex = 0
        Me.Friend_Menu_Button_001.Text = "HELP"
        Me.Friend_Menu_Button_001.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_001.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Button_003
        '
        Me.Friend_Menu_Button_003.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Button_003.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button_003.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Button_003.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button_003.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_003.Location = New System.Drawing.Point(2, 79)
        Me.Friend_Menu_Button_003.Name = "Friend_Menu_Button_003"
        Me.Friend_Menu_Button_003.Size = New System.Drawing.Size(279, 26)
        Me.Friend_Menu_Button_003.TabIndex = 2
        Me.Friend_Menu_Button_003.Text = "HELP"
        Me.Friend_Menu_Button_003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Menu_Button_003.UseVisualStyleBackColor = False
        '
        'Friend_Left_Menu_Close_Timer
        '
        '
        'Friend_Title_TextBox
        '
        Me.Friend_Title_TextBox.BackColor = System.Drawing.Color.Black
        Me.Friend_Title_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Friend_Title_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Title_TextBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Title_TextBox.Location = New System.Drawing.Point(14, 7)
        Me.Friend_Title_TextBox.Name = "Friend_Title_TextBox"
        Me.Friend_Title_TextBox.Size = New System.Drawing.Size(258, 12)
        Me.Friend_Title_TextBox.TabIndex = 11
        Me.Friend_Title_TextBox.Text = "テスト"
        Me.Friend_Title_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Friend_Left_Menu_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(286, 334)
        Me.Controls.Add(Me.Friend_Title_TextBox)
        Me.Controls.Add(Me.Friend_Menu_Button_011)
        Me.Controls.Add(Me.Friend_Menu_Button_010)
        Me.Controls.Add(Me.Friend_Menu_Button_009)
        Me.Controls.Add(Me.Friend_Menu_Button_008)
        Me.Controls.Add(Me.Friend_Menu_Button_007)
        Me.Controls.Add(Me.Friend_Menu_Button_006)
        Me.Controls.Add(Me.Friend_Menu_Button_005)
        Me.Controls.Add(Me.Friend_Menu_Button_004)
        Me.Controls.Add(Me.Friend_Menu_Button_002)
        Me.Controls.Add(Me.Friend_Menu_Button_001)
        Me.Controls.Add(Me.Friend_Menu_Button_003)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Friend_Left_Menu_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Left_Menu_Form"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Friend_Menu_Button_011 As Button
    Friend WithEvents Friend_Menu_Button_010 As Button
    Friend WithEvents Friend_Menu_Button_009 As Button
    Friend WithEvents Friend_Menu_Button_008 As Button
    Friend WithEvents Friend_Menu_Button_007 As Button
    Friend WithEvents Friend_Menu_Button_006 As Button
    Friend WithEvents Friend_Menu_Button_005 As Button
    Friend WithEvents Friend_Menu_Button_004 As Button
    Friend WithEvents Friend_Menu_Button_002 As Button
    Friend WithEvents Friend_Menu_Button_001 As Button
    Friend WithEvents Friend_Menu_Button_003 As Button
    Friend WithEvents Friend_Left_Menu_Close_Timer As Timer
    Friend WithEvents Friend_Title_TextBox As TextBox
End Class
