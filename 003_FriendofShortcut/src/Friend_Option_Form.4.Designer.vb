Partial Class Friend_Option_Form
    Inherits System.Windows.Forms.Form

End Class
