Partial Class setbill
    Inherits System.Windows.Forms.Form

End Class
