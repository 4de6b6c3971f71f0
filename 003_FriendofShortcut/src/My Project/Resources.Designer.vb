Namespace My.Resources
    ''' <summary>
    ''' The bitmaps of My Project/Resources.resx (embedded as Friend_of_Shortcut.Resources.resources).
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Friend_of_Shortcut.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Shortcut_Form_Main_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shortcut_Form_Main_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shortcut_Form_Quit_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shortcut_Form_Quit_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shortcut_etc_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shortcut_etc_32"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
