' Declares the two events this partial user control exposes to fulfil the IAdrTabControls
' interface, so code holding the control only through that interface can still subscribe to them.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json
Imports CalbeTra
Imports CalbeTra.Common
Imports ValvaLia.Common
Imports ObraBex
Imports ObraBex.Common
Imports LanreTo.Common
Imports LanreTo.Classes
Imports LanreTo.clsDatenbankAbfragen
Imports MidetorNGgen.Common

Partial Public Class ucAdrTabLohn
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Uses the interface's own delegate type, so handlers attached through an IAdrTabControls
    ''' reference hook this same event.
    ''' </summary>
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    ''' <summary>
    ''' The Implements clause maps this event to the interface member.
    ''' </summary>
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
End Class
