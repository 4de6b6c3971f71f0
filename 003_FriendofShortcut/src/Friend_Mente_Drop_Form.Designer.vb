<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Friend_Mente_Drop_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Mente_Drop_Form))
        Me.Friend_Drop_Title_Button = New System.Windows.Forms.Button()
        Me.Friend_DragDrop_Button = New System.Windows.Forms.Button()
        Me.Friend_Drop_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Friend_Drop_Title_Button
        '
        Me.Friend_Drop_Title_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Drop_Title_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Drop_Title_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Drop_Title_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Drop_Title_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Drop_Title_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Drop_Title_Button.Name = "Friend_Drop_Title_Button"
        Me.Friend_Drop_Title_Button.Size = New System.Drawing.Size(300, 32)
        Me.Friend_Drop_Title_Button.TabIndex = 0
        Me.Friend_Drop_Title_Button.Text = "Button1"
        Me.Friend_Drop_Title_Button.UseVisualStyleBackColor = False
        '
        'Friend_DragDrop_Button
        '
        Me.Friend_DragDrop_Button.AllowDrop = True
        Me.Friend_DragDrop_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_DragDrop_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_DragDrop_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_DragDrop_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_DragDrop_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_DragDrop_Button.Location = New System.Drawing.Point(0, 32)
        Me.Friend_DragDrop_Button.Name = "Friend_DragDrop_Button"
        Me.Friend_DragDrop_Button.Size = New System.Drawing.Size(300, 141)
        Me.Friend_DragDrop_Button.TabIndex = 1
        Me.Friend_DragDrop_Button.Text = "Button2"
        Me.Friend_DragDrop_Button.UseVisualStyleBackColor = False
        '
        'Friend_Drop_Timer
        '
        '
        'Friend_Mente_Drop_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 173)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_DragDrop_Button)
        Me.Controls.Add(Me.Friend_Drop_Title_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Friend_Mente_Drop_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Mente_Drop_Form"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Friend_Drop_Title_Button As Button
    Friend WithEvents Friend_DragDrop_Button As Button
    Friend WithEvents Friend_Drop_Timer As Timer
End Class
