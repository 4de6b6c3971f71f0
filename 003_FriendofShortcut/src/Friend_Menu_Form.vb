<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent builds every control and timer, so any code that uses these fields must
    ''' run after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container holds the four timers, so disposing it stops their ticks; the buttons
            ' are disposed by the base form instead.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its window and child controls even
            ' if disposing the container throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Menu_Form))
        Me.Friend_Menu_Button = New System.Windows.Forms.Button()
        Me.Eriend_Menu_Option_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Help_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Mente_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Index_Botton = New System.Windows.Forms.Button()
        Me.Friend_Menu_DOWN_Botton = New System.Windows.Forms.Button()
        Me.Friend_Menu_UP_Botton = New System.Windows.Forms.Button()
        Me.Friend_Menu_Start_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Menu_Index_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Mode_Button = New System.Windows.Forms.Button()
        Me.Friend_Index_Close_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Index_Term_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Tool_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Menu_Hdr_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Friend_Menu_Index_Panel.SuspendLayout()
        CType(Me.Friend_Menu_Hdr_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Friend_Menu_Button
        '
        Me.Friend_Menu_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Menu_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Menu_Button.Name = "Friend_Menu_Button"
        Me.Friend_Menu_Button.Size = New System.Drawing.Size(32, 86)
        Me.Friend_Menu_Button.TabIndex = 0
        Me.Friend_Menu_Button.Text = "メ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ニ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ュ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "│"
        Me.Friend_Menu_Button.UseVisualStyleBackColor = False
        '
        'Eriend_Menu_Option_Button
        '
        Me.Eriend_Menu_Option_Button.BackColor = System.Drawing.Color.Gray
        Me.Eriend_Menu_Option_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Eriend_Menu_Option_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Eriend_Menu_Option_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Eriend_Menu_Option_Button.ForeColor = System.Drawing.Color.White
        Me.Eriend_Menu_Option_Button.Location = New System.Drawing.Point(0, 344)
        Me.Eriend_Menu_Option_Button.Name = "Eriend_Menu_Option_Button"
        Me.Eriend_Menu_Option_Button.Size = New System.Drawing.Size(32, 86)
        Me.Eriend_Menu_Option_Button.TabIndex = 5
        Me.Eriend_Menu_Option_Button.Text = "オ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "プ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "シ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ョ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ン"
        Me.Eriend_Menu_Option_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Help_Button
        '
        Me.Friend_Menu_Help_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Help_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Help_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Help_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Help_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Help_Button.Location = New System.Drawing.Point(0, 516)
        Me.Friend_Menu_Help_Button.Name = "Friend_Menu_Help_Button"
        Me.Friend_Menu_Help_Button.Size = New System.Drawing.Size(32, 86)
        Me.Friend_Menu_Help_Button.TabIndex = 7
        Me.Friend_Menu_Help_Button.Text = "ヘ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "プ"
        Me.Friend_Menu_Help_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Mente_Button
        '
        Me.Friend_Menu_Mente_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Mente_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Mente_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Mente_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Menu_Mente_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Mente_Button.Location = New System.Drawing.Point(0, 430)
        Me.Friend_Menu_Mente_Button.Name = "Friend_Menu_Mente_Button"
        Me.Friend_Menu_Mente_Button.Size = New System.Drawing.Size(32, 86)
        Me.Friend_Menu_Mente_Button.TabIndex = 6
        Me.Friend_Menu_Mente_Button.Text = "メ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "テ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ナ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ス"
        Me.Friend_Menu_Mente_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Index_Botton
        '
        Me.Friend_Menu_Index_Botton.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Index_Botton.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Index_Botton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Index_Botton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Menu_Index_Botton.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Index_Botton.Location = New System.Drawing.Point(0, 86)
        Me.Friend_Menu_Index_Botton.Name = "Friend_Menu_Index_Botton"
        Me.Friend_Menu_Index_Botton.Size = New System.Drawing.Size(32, 86)
        Me.Friend_Menu_Index_Botton.TabIndex = 1
        Me.Friend_Menu_Index_Botton.Text = "イ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ッ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ク" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ス"
        Me.Friend_Menu_Index_Botton.UseVisualStyleBackColor = False
        '
        'Friend_Menu_DOWN_Botton
        '
        Me.Friend_Menu_DOWN_Botton.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_DOWN_Botton.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_DOWN_Botton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_DOWN_Botton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Menu_DOWN_Botton.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_DOWN_Botton.Location = New System.Drawing.Point(0, 301)
        Me.Friend_Menu_DOWN_Botton.Name = "Friend_Menu_DOWN_Botton"
        Me.Friend_Menu_DOWN_Botton.Size = New System.Drawing.Size(32, 43)
        Me.Friend_Menu_DOWN_Botton.TabIndex = 4
        Me.Friend_Menu_DOWN_Botton.Text = "下" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "頁"
        Me.Friend_Menu_DOWN_Botton.UseVisualStyleBackColor = False
        '
        'Friend_Menu_UP_Botton
        '
        Me.Friend_Menu_UP_Botton.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_UP_Botton.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_UP_Botton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_UP_Botton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Menu_UP_Botton.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_UP_Botton.Location = New System.Drawing.Point(0, 258)
        Me.Friend_Menu_UP_Botton.Name = "Friend_Menu_UP_Botton"
        Me.Friend_Menu_UP_Botton.Size = New System.Drawing.Size(32, 43)
        Me.Friend_Menu_UP_Botton.TabIndex = 3
        Me.Friend_Menu_UP_Botton.Text = "上" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "頁"
        Me.Friend_Menu_UP_Botton.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Index_Panel
        '
        Me.Friend_Menu_Index_Panel.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Index_Panel.Controls.Add(Me.Friend_Menu_Help_Button)
        Me.Friend_Menu_Index_Panel.Controls.Add(Me.Friend_Menu_Mente_Button)
        Me.Friend_Menu_Index_Panel.Controls.Add(Me.Eriend_Menu_Option_Button)
        Me.Friend_Menu_Index_Panel.Controls.Add(Me.Friend_Menu_DOWN_Botton)
        Me.Friend_Menu_Index_Panel.Controls.Add(Me.Friend_Menu_UP_Botton)
        Me.Friend_Menu_Index_Panel.Controls.Add(Me.Friend_Menu_Mode_Button)
        Me.Friend_Menu_Index_Panel.Controls.Add(Me.Friend_Menu_Index_Botton)
        Me.Friend_Menu_Index_Panel.Controls.Add(Me.Friend_Menu_Button)
        Me.Friend_Menu_Index_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Index_Panel.Location = New System.Drawing.Point(2, 28)
        Me.Friend_Menu_Index_Panel.Name = "Friend_Menu_Index_Panel"
        Me.Friend_Menu_Index_Panel.Size = New System.Drawing.Size(32, 611)
        Me.Friend_Menu_Index_Panel.TabIndex = 0
        '
        'Friend_Menu_Mode_Button
        '
        Me.Friend_Menu_Mode_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Mode_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Mode_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Mode_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Mode_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Mode_Button.Location = New System.Drawing.Point(0, 172)
        Me.Friend_Menu_Mode_Button.Name = "Friend_Menu_Mode_Button"
        Me.Friend_Menu_Mode_Button.Size = New System.Drawing.Size(32, 86)
        Me.Friend_Menu_Mode_Button.TabIndex = 2
        Me.Friend_Menu_Mode_Button.Text = "モ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ド" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "切" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "替"
        Me.Friend_Menu_Mode_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Hdr_PictureBox
        '
        Me.Friend_Menu_Hdr_PictureBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Menu_Hdr_PictureBox.BackgroundImage = My.Resources.Resources.Shortcut_Form_Main_32
        Me.Friend_Menu_Hdr_PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Menu_Hdr_PictureBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Hdr_PictureBox.Location = New System.Drawing.Point(2, 0)
        Me.Friend_Menu_Hdr_PictureBox.Name = "Friend_Menu_Hdr_PictureBox"
        Me.Friend_Menu_Hdr_PictureBox.Size = New System.Drawing.Size(32, 28)
        Me.Friend_Menu_Hdr_PictureBox.TabIndex = 16
        Me.Friend_Menu_Hdr_PictureBox.TabStop = False
        '
        'Friend_Menu_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(36, 929)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Menu_Index_Panel)
        Me.Controls.Add(Me.Friend_Menu_Hdr_PictureBox)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Friend_Menu_Form"
        Me.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ShowInTaskbar = False
        Me.Text = "Friend of Shortcut"
        Me.TopMost = True
        Me.Friend_Menu_Index_Panel.ResumeLayout(False)
        CType(Me.Friend_Menu_Hdr_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Each caption puts CR LF between its characters, so the text reads vertically on the
    ''' 32-pixel-wide button.
    ''' </summary>
    Friend WithEvents Friend_Menu_Button As Button
    Friend WithEvents Eriend_Menu_Option_Button As Button
    ''' <summary>
    ''' This button is added to the panel first, so it docks lowest, at y=516. The stack is six
    ''' 86-pixel buttons plus two 43-pixel ones: 516 + 86 = 602 pixels, which fits in the 611-high
    ''' panel.
    ''' </summary>
    Friend WithEvents Friend_Menu_Help_Button As Button
    ''' <summary>
    ''' Each timer is created with the components container, so it is disposed with it. None is
    ''' enabled here, so none ticks until other code starts it.
    ''' </summary>
    Friend WithEvents Friend_Menu_Start_Timer As Timer
    ''' <summary>
    ''' Buttons in this panel dock Top, so the one added last sits highest; their order comes from
    ''' Controls.Add, not Location.
    ''' </summary>
    Friend WithEvents Friend_Menu_Index_Panel As Panel
    Friend WithEvents Friend_Menu_Mente_Button As Button
    Friend WithEvents Friend_Menu_Index_Botton As Button
    Friend WithEvents Friend_Menu_DOWN_Botton As Button
    Friend WithEvents Friend_Menu_UP_Botton As Button
    Friend WithEvents Friend_Index_Close_Timer As Timer
    Friend WithEvents Friend_Index_Term_Timer As Timer
    Friend WithEvents Friend_Tool_Msg_Timer As Timer
    ''' <summary>
    ''' The picture box is added to the form after the panel, so it docks above it. It forms the
    ''' 28-pixel header that holds the zoomed image.
    ''' </summary>
    Friend WithEvents Friend_Menu_Hdr_PictureBox As PictureBox
    Friend WithEvents Friend_Menu_Mode_Button As Button

    '起動位置
    Dim ptPonit_Start As Point
    'マウス位置記憶
    Dim ptPonit_Mouse As Point
    'フォーム位置記憶
    Dim ptPonit_Top, ptPonit_Left As Integer
End Class
