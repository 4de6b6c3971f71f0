<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Friend_Property_Messge_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Property_Messge_Form))
        Me.Friend_Property_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Friend_Property_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Property_Timer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Friend_Property_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Friend_Property_PictureBox
        '
        Me.Friend_Property_PictureBox.BackgroundImage = My.Resources.Resources.Shortcut_Form_Main_32
        Me.Friend_Property_PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Property_PictureBox.Location = New System.Drawing.Point(1, 50)
        Me.Friend_Property_PictureBox.Name = "Friend_Property_PictureBox"
        Me.Friend_Property_PictureBox.Size = New System.Drawing.Size(36, 40)
        Me.Friend_Property_PictureBox.TabIndex = 0
        Me.Friend_Property_PictureBox.TabStop = False
        '
        'Friend_Property_TextBox
        '
        Me.Friend_Property_TextBox.BackColor = System.Drawing.Color.Black
        Me.Friend_Property_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Friend_Property_TextBox.Location = New System.Drawing.Point(38, 4)
        Me.Friend_Property_TextBox.Multiline = True
        Me.Friend_Property_TextBox.Name = "Friend_Property_TextBox"
        Me.Friend_Property_TextBox.Size = New System.Drawing.Size(578, 138)
        Me.Friend_Property_TextBox.TabIndex = 1
        '
        'Friend_Property_Timer
        '
        '
        'Friend_Property_Messge_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(620, 147)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Property_TextBox)
        Me.Controls.Add(Me.Friend_Property_PictureBox)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Friend_Property_Messge_Form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Friend_Property_Messge_Form"
        CType(Me.Friend_Property_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Friend_Property_PictureBox As PictureBox
    Friend WithEvents Friend_Property_TextBox As TextBox
    Friend WithEvents Friend_Property_Timer As Timer
End Class
