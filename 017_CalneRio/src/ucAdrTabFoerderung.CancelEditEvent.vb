' Gives this user control the cancel-edit notification required by IAdrTabControls, so code that
' holds the control through that interface can subscribe to it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports ObraBex
Imports CalbeTra.ModMain
Imports CalbeTra
Imports ZenroRa.ModMain
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Partial Public Class ucAdrTabFoerderung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' The Implements clause ties this event to the interface's event, so handlers attached through
    ''' an IAdrTabControls reference receive it; raising it with no handlers attached does nothing.
    ''' </summary>
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick

End Class
