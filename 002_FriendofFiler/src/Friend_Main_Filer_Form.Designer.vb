<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents Friend_Filer_Menu_Panel As Panel
    Friend WithEvents Friend_Filer_Sort_Button As Button
    Friend WithEvents Friend_Filer_Index_Open_Button As Button
    Friend WithEvents Friend_Filer_Index_Close_Button As Button
    Friend WithEvents Friend_Filer_Menu_DOWN_Button As Button
    Friend WithEvents Friend_Filer_Menu_UP_Button As Button
    Friend WithEvents Friend_Filer_Data_Button As Button
    Friend WithEvents Friend_Control_ImageList As ImageList
    Friend WithEvents Friend_Folder_ImageList As ImageList
    Friend WithEvents Friend_Main_NotifyIcon As NotifyIcon
    Friend WithEvents Friend_Filer_Menu_Term_Button As Button
    Friend WithEvents Friend_Filer_Image_Panel As Panel
    Friend WithEvents Friend_Filer_Title_Button As Button
    Friend WithEvents Friend_Filer_Image_Button As Button
    Friend WithEvents Friend_Filer_Menu_ToolTip As ToolTip
    Friend WithEvents Friend_Hdr_Menu_Panel As Panel
    Friend WithEvents Friend_Filer_Menu_Button As Button
    Friend WithEvents Friend_Filer_Menu_Help_Button As Button
    Friend WithEvents Friend_Filer_Mem_Term_Button As Button
    Friend WithEvents Friend_Filer_Mem_Open_Button As Button
End Class
