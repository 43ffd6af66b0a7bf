' Adds two read-only state flags to the user control: whether content changed, read from
' bolChange, and whether editing is active, derived from the close button.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository

Partial Public Class ucVertragLiefer_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents badcLiefer As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "Var's"
#End Region

#Region "Props"
    Public ReadOnly Property IsChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property

    ''' <summary>
    ''' Returns true exactly when bbiClose is disabled, so this depends on that button's enabled
    ''' state.
    ''' </summary>
    Public ReadOnly Property IsEditing As Boolean
        Get
            Return Not bbiClose.Enabled
        End Get
    End Property
#End Region

End Class
