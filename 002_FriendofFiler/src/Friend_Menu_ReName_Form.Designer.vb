<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Menu_ReName_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Menu_ReName_Form))
        Me.Friend_Menu_ReName_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_ReName_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Filer_Menu_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Friend_Menu_ReName_Button
        '
        Me.Friend_Menu_ReName_Button.BackgroundImage = Global.Friend_of_Filer.My.Resources.Resources.Shortcut_Form_Folder_321
        Me.Friend_Menu_ReName_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Menu_ReName_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Menu_ReName_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_ReName_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Menu_ReName_Button.Name = "Friend_Menu_ReName_Button"
        Me.Friend_Menu_ReName_Button.Size = New System.Drawing.Size(32, 30)
        Me.Friend_Menu_ReName_Button.TabIndex = 0
        Me.Friend_Filer_Menu_ToolTip.SetToolTip(Me.Friend_Menu_ReName_Button, "クリックで実行")
        Me.Friend_Menu_ReName_Button.UseVisualStyleBackColor = True
        '
        'Friend_Menu_ReName_TextBox
        '
        Me.Friend_Menu_ReName_TextBox.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Menu_ReName_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_ReName_TextBox.Location = New System.Drawing.Point(33, 3)
        Me.Friend_Menu_ReName_TextBox.Name = "Friend_Menu_ReName_TextBox"
        Me.Friend_Menu_ReName_TextBox.Size = New System.Drawing.Size(340, 19)
        Me.Friend_Menu_ReName_TextBox.TabIndex = 1
        Me.Friend_Menu_ReName_TextBox.Text = "nnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnnn"
        '
        'Friend_Filer_Menu_ToolTip
        '
        Me.Friend_Filer_Menu_ToolTip.AutoPopDelay = 2000
        Me.Friend_Filer_Menu_ToolTip.BackColor = System.Drawing.Color.Black
        Me.Friend_Filer_Menu_ToolTip.ForeColor = System.Drawing.SystemColors.Window
        Me.Friend_Filer_Menu_ToolTip.InitialDelay = 500
        Me.Friend_Filer_Menu_ToolTip.ReshowDelay = 100
        Me.Friend_Filer_Menu_ToolTip.ToolTipTitle = "[Friend of Filer]"
        '
        'Friend_Menu_ReName_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(375, 30)
        Me.Controls.Add(Me.Friend_Menu_ReName_TextBox)
        Me.Controls.Add(Me.Friend_Menu_ReName_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Menu_ReName_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Filer_Rename_Form"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Friend_Menu_ReName_Button As Button
    Friend WithEvents Friend_Menu_ReName_TextBox As TextBox
    Friend WithEvents Friend_Filer_Menu_ToolTip As ToolTip
End Class
