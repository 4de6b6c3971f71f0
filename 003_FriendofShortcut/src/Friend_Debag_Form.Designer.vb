<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Debag_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Debag_Form))
        Me.Friend_Debag_閉じる_Button = New System.Windows.Forms.Button()
        Me.Friend_Debag_ログ出力_Button = New System.Windows.Forms.Button()
        Me.Friend_Debag_モード_Button = New System.Windows.Forms.Button()
        Me.Friend_Debag_Index_Button = New System.Windows.Forms.Button()
        Me.Friend_Debag_Debag_Button = New System.Windows.Forms.Button()
        Me.Friend_Debag_ListBox = New System.Windows.Forms.ListBox()
        Me.Friend_Debag_Registry_Button = New System.Windows.Forms.Button()
        Me.Friend_Debag_Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Friend_Debag_閉じる_Button
        '
        Me.Friend_Debag_閉じる_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Debag_閉じる_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Debag_閉じる_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Debag_閉じる_Button.Location = New System.Drawing.Point(925, 4)
        Me.Friend_Debag_閉じる_Button.Name = "Friend_Debag_閉じる_Button"
        Me.Friend_Debag_閉じる_Button.Size = New System.Drawing.Size(60, 25)
        Me.Friend_Debag_閉じる_Button.TabIndex = 24
        Me.Friend_Debag_閉じる_Button.Text = "閉じる"
        Me.Friend_Debag_閉じる_Button.UseVisualStyleBackColor = False
        '
        'Friend_Debag_ログ出力_Button
        '
        Me.Friend_Debag_ログ出力_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Debag_ログ出力_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Debag_ログ出力_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Debag_ログ出力_Button.Location = New System.Drawing.Point(807, 4)
        Me.Friend_Debag_ログ出力_Button.Name = "Friend_Debag_ログ出力_Button"
        Me.Friend_Debag_ログ出力_Button.Size = New System.Drawing.Size(60, 25)
        Me.Friend_Debag_ログ出力_Button.TabIndex = 23
        Me.Friend_Debag_ログ出力_Button.Text = "ログ出力"
        Me.Friend_Debag_ログ出力_Button.UseVisualStyleBackColor = False
        '
        'Friend_Debag_モード_Button
        '
        Me.Friend_Debag_モード_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Debag_モード_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Debag_モード_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Debag_モード_Button.Location = New System.Drawing.Point(866, 4)
        Me.Friend_Debag_モード_Button.Name = "Friend_Debag_モード_Button"
        Me.Friend_Debag_モード_Button.Size = New System.Drawing.Size(60, 25)
        Me.Friend_Debag_モード_Button.TabIndex = 22
        Me.Friend_Debag_モード_Button.Text = "移動"
        Me.Friend_Debag_モード_Button.UseVisualStyleBackColor = False
        '
        'Friend_Debag_Index_Button
        '
        Me.Friend_Debag_Index_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Debag_Index_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Debag_Index_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Debag_Index_Button.Location = New System.Drawing.Point(4, 4)
        Me.Friend_Debag_Index_Button.Name = "Friend_Debag_Index_Button"
        Me.Friend_Debag_Index_Button.Size = New System.Drawing.Size(99, 25)
        Me.Friend_Debag_Index_Button.TabIndex = 14
        Me.Friend_Debag_Index_Button.Text = "Index"
        Me.Friend_Debag_Index_Button.UseVisualStyleBackColor = False
        '
        'Friend_Debag_Debag_Button
        '
        Me.Friend_Debag_Debag_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Debag_Debag_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Debag_Debag_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Debag_Debag_Button.Location = New System.Drawing.Point(212, 4)
        Me.Friend_Debag_Debag_Button.Name = "Friend_Debag_Debag_Button"
        Me.Friend_Debag_Debag_Button.Size = New System.Drawing.Size(99, 25)
        Me.Friend_Debag_Debag_Button.TabIndex = 19
        Me.Friend_Debag_Debag_Button.Text = "デバッグログ"
        Me.Friend_Debag_Debag_Button.UseVisualStyleBackColor = False
        '
        'Friend_Debag_ListBox
        '
        Me.Friend_Debag_ListBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Debag_ListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Debag_ListBox.FormattingEnabled = True
        Me.Friend_Debag_ListBox.HorizontalScrollbar = True
        Me.Friend_Debag_ListBox.ItemHeight = 12
        Me.Friend_Debag_ListBox.Location = New System.Drawing.Point(4, 32)
        Me.Friend_Debag_ListBox.Name = "Friend_Debag_ListBox"
        Me.Friend_Debag_ListBox.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.Friend_Debag_ListBox.Size = New System.Drawing.Size(981, 472)
        Me.Friend_Debag_ListBox.TabIndex = 16
        '
        'Friend_Debag_Registry_Button
        '
        Me.Friend_Debag_Registry_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Debag_Registry_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Debag_Registry_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Debag_Registry_Button.Location = New System.Drawing.Point(108, 4)
        Me.Friend_Debag_Registry_Button.Name = "Friend_Debag_Registry_Button"
        Me.Friend_Debag_Registry_Button.Size = New System.Drawing.Size(99, 25)
        Me.Friend_Debag_Registry_Button.TabIndex = 15
        Me.Friend_Debag_Registry_Button.Text = "Registry"
        Me.Friend_Debag_Registry_Button.UseVisualStyleBackColor = False
        '
        'Friend_Debag_Label
        '
        Me.Friend_Debag_Label.AutoSize = True
        Me.Friend_Debag_Label.ForeColor = System.Drawing.Color.White
        Me.Friend_Debag_Label.Location = New System.Drawing.Point(329, 12)
        Me.Friend_Debag_Label.Name = "Friend_Debag_Label"
        Me.Friend_Debag_Label.Size = New System.Drawing.Size(0, 12)
        Me.Friend_Debag_Label.TabIndex = 25
        '
        'Friend_Debag_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(992, 517)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Debag_Label)
        Me.Controls.Add(Me.Friend_Debag_閉じる_Button)
        Me.Controls.Add(Me.Friend_Debag_ログ出力_Button)
        Me.Controls.Add(Me.Friend_Debag_モード_Button)
        Me.Controls.Add(Me.Friend_Debag_Index_Button)
        Me.Controls.Add(Me.Friend_Debag_Debag_Button)
        Me.Controls.Add(Me.Friend_Debag_ListBox)
        Me.Controls.Add(Me.Friend_Debag_Registry_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Friend_Debag_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend of Shortcut_Debag"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Friend_Debag_閉じる_Button As Button
    Friend WithEvents Friend_Debag_ログ出力_Button As Button
    Friend WithEvents Friend_Debag_モード_Button As Button
    Friend WithEvents Friend_Debag_Index_Button As Button
    Friend WithEvents Friend_Debag_Debag_Button As Button
    Friend WithEvents Friend_Debag_ListBox As ListBox
    Friend WithEvents Friend_Debag_Registry_Button As Button
    Friend WithEvents Friend_Debag_Label As Label
End Class
