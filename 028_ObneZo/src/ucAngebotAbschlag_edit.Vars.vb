' Exposes read-only state of the user control: the stored change flag, and whether editing is
' active, judged from the close button.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class ucAngebotAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents badcKopfx As DevExpress.XtraBars.BarAndDockingController

    Public ReadOnly Property bolChange As Boolean
        Get
            Return _bolChange
        End Get
    End Property

    Public ReadOnly Property IsEditing As Boolean
        Get
            ' Editing counts as active exactly while bbiClose is disabled.
            Return Not bbiClose.Enabled
        End Get
    End Property

End Class
