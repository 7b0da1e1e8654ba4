Partial Class TemplateEdit
    Inherits System.Windows.Forms.Form

End Class
