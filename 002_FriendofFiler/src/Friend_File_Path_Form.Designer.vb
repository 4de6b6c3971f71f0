<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_File_Path_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_File_Path_Form))
        Me.Folder_File_Vergion_Label = New System.Windows.Forms.Label()
        Me.Folder_File_Title_Label = New System.Windows.Forms.Label()
        Me.Friend_File_Path_Make_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_File_Path_Read_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_File_Path_Close_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Folder_File_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Folder_File_Vergion_Label
        '
        Me.Folder_File_Vergion_Label.AutoSize = True
        Me.Folder_File_Vergion_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Folder_File_Vergion_Label.Location = New System.Drawing.Point(11, 7)
        Me.Folder_File_Vergion_Label.Name = "Folder_File_Vergion_Label"
        Me.Folder_File_Vergion_Label.Size = New System.Drawing.Size(207, 13)
        Me.Folder_File_Vergion_Label.TabIndex = 2
        Me.Folder_File_Vergion_Label.Text = "Folder_File_Vergion_Label"
        '
        'Folder_File_Title_Label
        '
        Me.Folder_File_Title_Label.AutoEllipsis = True
        Me.Folder_File_Title_Label.AutoSize = True
        Me.Folder_File_Title_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Folder_File_Title_Label.Location = New System.Drawing.Point(21, 25)
        Me.Folder_File_Title_Label.Name = "Folder_File_Title_Label"
        Me.Folder_File_Title_Label.Size = New System.Drawing.Size(191, 52)
        Me.Folder_File_Title_Label.TabIndex = 3
        Me.Folder_File_Title_Label.Text = "Folder_File_Title_Label" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4"
        '
        'Friend_File_Path_Make_Timer
        '
        '
        'Friend_File_Path_Read_Timer
        '
        '
        'Friend_File_Path_Close_Timer
        '
        '
        'Folder_File_Button
        '
        Me.Folder_File_Button.BackColor = System.Drawing.Color.Gray
        Me.Folder_File_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Folder_File_Button.Location = New System.Drawing.Point(230, 58)
        Me.Folder_File_Button.Name = "Folder_File_Button"
        Me.Folder_File_Button.Size = New System.Drawing.Size(75, 23)
        Me.Folder_File_Button.TabIndex = 4
        Me.Folder_File_Button.Text = "OK"
        Me.Folder_File_Button.UseVisualStyleBackColor = False
        '
        'Friend_File_Path_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(540, 90)
        Me.ControlBox = False
        Me.Controls.Add(Me.Folder_File_Button)
        Me.Controls.Add(Me.Folder_File_Title_Label)
        Me.Controls.Add(Me.Folder_File_Vergion_Label)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_File_Path_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_of_File_Path"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Folder_File_Vergion_Label As Label
    Friend WithEvents Folder_File_Title_Label As Label
    Friend WithEvents Friend_File_Path_Make_Timer As Timer
    Friend WithEvents Friend_File_Path_Read_Timer As Timer
    Friend WithEvents Friend_File_Path_Close_Timer As Timer
    Friend WithEvents Folder_File_Button As Button
End Class
