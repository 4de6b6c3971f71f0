<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_File_Access_Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_File_Access_Form))
        Me.Folder_File_Button = New System.Windows.Forms.Button()
        Me.Folder_File_Vergion_Label = New System.Windows.Forms.Label()
        Me.Folder_File_Title_Label = New System.Windows.Forms.Label()
        Me.Folder_File_Proc_Label = New System.Windows.Forms.Label()
        Me.Friend_File_Proc_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_File_Term_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Folder_File_Button
        '
        Me.Folder_File_Button.BackColor = System.Drawing.Color.Gray
        Me.Folder_File_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Folder_File_Button.Location = New System.Drawing.Point(250, 171)
        Me.Folder_File_Button.Name = "Folder_File_Button"
        Me.Folder_File_Button.Size = New System.Drawing.Size(74, 23)
        Me.Folder_File_Button.TabIndex = 0
        Me.Folder_File_Button.Text = "OK"
        Me.Folder_File_Button.UseVisualStyleBackColor = False
        '
        'Folder_File_Vergion_Label
        '
        Me.Folder_File_Vergion_Label.AutoSize = True
        Me.Folder_File_Vergion_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Folder_File_Vergion_Label.Location = New System.Drawing.Point(9, 8)
        Me.Folder_File_Vergion_Label.Name = "Folder_File_Vergion_Label"
        Me.Folder_File_Vergion_Label.Size = New System.Drawing.Size(207, 13)
        Me.Folder_File_Vergion_Label.TabIndex = 1
        Me.Folder_File_Vergion_Label.Text = "Folder_File_Vergion_Label"
        '
        'Folder_File_Title_Label
        '
        Me.Folder_File_Title_Label.AutoSize = True
        Me.Folder_File_Title_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Folder_File_Title_Label.Location = New System.Drawing.Point(19, 32)
        Me.Folder_File_Title_Label.Name = "Folder_File_Title_Label"
        Me.Folder_File_Title_Label.Size = New System.Drawing.Size(191, 13)
        Me.Folder_File_Title_Label.TabIndex = 2
        Me.Folder_File_Title_Label.Text = "Folder_File_Title_Label"
        '
        'Folder_File_Proc_Label
        '
        Me.Folder_File_Proc_Label.AutoSize = True
        Me.Folder_File_Proc_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Folder_File_Proc_Label.Location = New System.Drawing.Point(11, 55)
        Me.Folder_File_Proc_Label.Name = "Folder_File_Proc_Label"
        Me.Folder_File_Proc_Label.Size = New System.Drawing.Size(559, 104)
        Me.Folder_File_Proc_Label.TabIndex = 3
        Me.Folder_File_Proc_Label.Text = "123456789012345678901234567890123456789012345678901234567890123456789" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) &
    Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "8"
        '
        'Friend_File_Proc_Timer
        '
        Me.Friend_File_Proc_Timer.Interval = 1000
        '
        'Friend_File_Term_Timer
        '
        Me.Friend_File_Term_Timer.Interval = 3000
        '
        'Friend_File_Access_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(575, 198)
        Me.ControlBox = False
        Me.Controls.Add(Me.Folder_File_Proc_Label)
        Me.Controls.Add(Me.Folder_File_Title_Label)
        Me.Controls.Add(Me.Folder_File_Vergion_Label)
        Me.Controls.Add(Me.Folder_File_Button)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_File_Access_Form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Friend_of_File_Access"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Folder_File_Button As Button
    Friend WithEvents Folder_File_Vergion_Label As Label
    Friend WithEvents Folder_File_Title_Label As Label
    Friend WithEvents Folder_File_Proc_Label As Label
    Friend WithEvents Friend_File_Proc_Timer As Timer
    Friend WithEvents Friend_File_Term_Timer As Timer
End Class
