''' <summary>
''' The PROFIT screens linked into this build (About, Expense, HelpMe, SMSMySMS) name their images
''' as Global.PELDEVO_PROFIT.My.Resources.Resources.X; in DOCTOR these are DOCTOR's own resources.
''' </summary>
Namespace Global.PELDEVO_PROFIT.My.Resources
    Friend Module Resources
        Friend ReadOnly Property iconSmall() As System.Drawing.Icon
            Get
                Return Global.PELDEVO_DOCTOR.My.Resources.Resources.iconSmall
            End Get
        End Property

        Friend ReadOnly Property Logo() As System.Drawing.Bitmap
            Get
                Return Global.PELDEVO_DOCTOR.My.Resources.Resources.Logo
            End Get
        End Property
    End Module
End Namespace
