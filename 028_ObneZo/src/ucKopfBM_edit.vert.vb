' What the wizard form (F_VermWizzard) reads of this page, as on the offer's and the invoice's header pages.
Partial Public Class ucKopfBM_edit

    ''' <summary>True while a save click of this page runs, so the wizard does not move on a second time.</summary>
    Public ReadOnly Property IsGoNextStepWizard As Boolean
        Get
            Return bolGoNextStepWizard
        End Get
    End Property

End Class
