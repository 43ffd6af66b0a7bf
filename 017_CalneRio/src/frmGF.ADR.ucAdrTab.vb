' Part of a DevExpress user control implementing IAdrTabControls that holds a bar-and-docking
' controller and a report popup menu, both declared WithEvents.
Imports System.Data.Common
Imports System.Linq.Expressions
Imports CalbeTra.CommGlobal
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports GalleZa
Imports ZenroRa
Imports LanreTo.NGComm
Imports MidetorNGgen.NGGen
Imports JaldeRio.NGGenComm
Imports ObneZoServices.NGServices
Imports SoltaRo.cLogistikJALVEVIA

Imports DevExpress
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraMap
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList

Partial Public Class ucAdrTab : Inherits XtraUserControl : Implements IAdrTabControls

	''' <summary>
	''' WithEvents means any Handles clause for this field is reattached whenever the field is
	''' reassigned.
	''' </summary>
	Private WithEvents badcAdrDx As BarAndDockingController

	''' <summary>
	''' Being WithEvents, its handlers follow whichever PopupMenu is assigned here.
	''' </summary>
	Private WithEvents pmReport As PopupMenu

#Region "Events/Delegates"

#End Region

End Class
