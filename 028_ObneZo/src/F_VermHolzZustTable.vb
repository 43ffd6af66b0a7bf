' Designer half of a DevExpress ribbon form that holds its component container, a ribbon OK
' button, per-instance state fields and a collection loaded during construction.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_VermHolzZustTable
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem

	Private TypIZ As String

	Private cbMain As New CalbeTra.ModuleConfig

	''' <summary>
	''' Loaded once per form instance during field initialization, before the constructor body runs;
	''' ReadOnly keeps the collection from being replaced afterwards.
	''' </summary>
	Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "6, 157, 205, 223, 311, 214, 215, 222, 225, 254, 295, 573, 567, 576, 857, 997, 1140, 1277, 1460, 2513, 3583,4707,432,434,331,435,2255,4800", "")

	Private ModelKod As String
	Private KopfID As Integer = 0

	Private bolChange As Boolean

	Private bolReadOnly As Boolean

	Private bolRun As Boolean = True

	Public Sub New()
		' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()

	End Sub

	<DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Managed components are released only on an explicit dispose, and only if the designer
		' created the container.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

End Class
