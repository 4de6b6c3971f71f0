Partial Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    Public WithEvents Friend_Image_ImageList As ImageList
    Public WithEvents Friend_Prog_ImageList As ImageList
    Private WithEvents Friend_Main_Term_Timer As Timer
    Public WithEvents Friend_ABC_ImageList As ImageList
    Private WithEvents Friend_Main_Proc_Timer As Timer
    Private WithEvents Friend_Main_Drop_Timer As Timer
    Private WithEvents Friend_Filer_Menu_Button_Timer As Timer
    Private WithEvents Friend_Main_Tool_Timer As Timer
End Class
