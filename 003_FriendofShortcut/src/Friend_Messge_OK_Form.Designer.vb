<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Messge_OK_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Messge_OK_Form))
        Me.Folder_Friend_Msg_OK_Button = New System.Windows.Forms.Button()
        Me.Folder_Friend_Vergion_Label = New System.Windows.Forms.Label()
        Me.Folder_Friend_Msg_Copyright_Label = New System.Windows.Forms.Label()
        Me.Folder_Friend_Msg_OK_Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Folder_Friend_Msg_OK_Button
        '
        Me.Folder_Friend_Msg_OK_Button.BackColor = System.Drawing.Color.Gray
        Me.Folder_Friend_Msg_OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Folder_Friend_Msg_OK_Button.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Folder_Friend_Msg_OK_Button.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Folder_Friend_Msg_OK_Button.Location = New System.Drawing.Point(232, 268)
        Me.Folder_Friend_Msg_OK_Button.Name = "Folder_Friend_Msg_OK_Button"
        Me.Folder_Friend_Msg_OK_Button.Size = New System.Drawing.Size(96, 24)
        Me.Folder_Friend_Msg_OK_Button.TabIndex = 0
        Me.Folder_Friend_Msg_OK_Button.Text = "OK"
        Me.Folder_Friend_Msg_OK_Button.UseVisualStyleBackColor = False
        '
        'Folder_Friend_Vergion_Label
        '
        Me.Folder_Friend_Vergion_Label.AutoSize = True
        Me.Folder_Friend_Vergion_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Folder_Friend_Vergion_Label.ForeColor = System.Drawing.Color.White
        Me.Folder_Friend_Vergion_Label.Location = New System.Drawing.Point(7, 6)
        Me.Folder_Friend_Vergion_Label.Name = "Folder_Friend_Vergion_Label"
        Me.Folder_Friend_Vergion_Label.Size = New System.Drawing.Size(54, 17)
        Me.Folder_Friend_Vergion_Label.TabIndex = 15
        Me.Folder_Friend_Vergion_Label.Text = "Label3"
        '
        'Folder_Friend_Msg_Copyright_Label
        '
        Me.Folder_Friend_Msg_Copyright_Label.AutoSize = True
        Me.Folder_Friend_Msg_Copyright_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Folder_Friend_Msg_Copyright_Label.ForeColor = System.Drawing.Color.White
        Me.Folder_Friend_Msg_Copyright_Label.Location = New System.Drawing.Point(6, 296)
        Me.Folder_Friend_Msg_Copyright_Label.Name = "Folder_Friend_Msg_Copyright_Label"
        Me.Folder_Friend_Msg_Copyright_Label.Size = New System.Drawing.Size(49, 15)
        Me.Folder_Friend_Msg_Copyright_Label.TabIndex = 16
        Me.Folder_Friend_Msg_Copyright_Label.Text = "Label2"
        '
        'Folder_Friend_Msg_OK_Label
        '
        Me.Folder_Friend_Msg_OK_Label.AutoSize = True
        Me.Folder_Friend_Msg_OK_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Folder_Friend_Msg_OK_Label.ForeColor = System.Drawing.Color.White
        Me.Folder_Friend_Msg_OK_Label.Location = New System.Drawing.Point(14, 29)
        Me.Folder_Friend_Msg_OK_Label.Name = "Folder_Friend_Msg_OK_Label"
        Me.Folder_Friend_Msg_OK_Label.Size = New System.Drawing.Size(26, 170)
        Me.Folder_Friend_Msg_OK_Label.TabIndex = 17
        Me.Folder_Friend_Msg_OK_Label.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10"
        '
        'Friend_Messge_OK_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(559, 313)
        Me.Controls.Add(Me.Folder_Friend_Msg_OK_Label)
        Me.Controls.Add(Me.Folder_Friend_Msg_Copyright_Label)
        Me.Controls.Add(Me.Folder_Friend_Vergion_Label)
        Me.Controls.Add(Me.Folder_Friend_Msg_OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Messge_OK_Form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Folder_Friend_Messg_OK_Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Folder_Friend_Msg_OK_Button As Button
    Friend WithEvents Folder_Friend_Vergion_Label As Label
    Friend WithEvents Folder_Friend_Msg_Copyright_Label As Label
    Friend WithEvents Folder_Friend_Msg_OK_Label As Label
End Class
