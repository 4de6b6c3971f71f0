Namespace My.Resources
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Friend_of_Filer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Shortcut_Form_Folder_321() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shortcut_Form_Folder_321"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
