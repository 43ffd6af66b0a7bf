' Sets up a delivery-note user control for one header record: Init stores the header ID and
' template flag, points the goods and remarks sub-controls at the same header and delivery-note
' table, loads localized strings and a number generator, then routes Enter from every named editor
' to cursor steering. EnableButtons later switches the control between browsing and editing.
Imports MidetorAI.ObneZo_AI_Functions
Imports MidetorLocCore
Imports SoltaRo

Partial Public Class ucBRIRIVO_ControlsLSCH
	Inherits DevExpress.XtraEditors.XtraUserControl

	''' <summary>
	''' Must run before use, since it sets ID_Kopf and IsVorlage and passes them to both
	''' sub-controls.
	''' </summary>
	Public Sub Init(ByVal _ID_Kopf As Integer, ByVal _IsVorlage As Boolean)
		ID_Kopf = _ID_Kopf
		IsVorlage = _IsVorlage

		ucLogistikWaren.Id_Kopf = ID_Kopf
		ucLogistikWaren.TableName = JalveviaType.Lieferschein.Table

		'--- MultiLang
		ColString = C_Loc.LoadColString(1, "2864,2228,2229,2230,2231,2233,495,2195,2235,2234,511,487,2211,2198,2200,2201,2202,2203,2204,2232,2247,2142,2208,2209,2214,2194", "")
		C_Loc.LoadFormStrings(Me, MyBase.GetType().Name, True)
		Cl_GenNr = New C_GenNr("LIEFERSCHEIN")


		' For templates the number field caption becomes string 2864; otherwise the form-loaded
		' caption stays.
		If IsVorlage Then
			uctTLFSNr.ValueCaption = ColString("2864")

		End If
		ucBemDoc.Init(ID_Kopf, JalveviaType.Lieferschein.Table, IsVorlage)

		Call RefreshCursorModel(-1)

		' The list is built before handlers are added, and every control in it shares one Enter
		' handler.
		For Each ctrl As Control In GetAllControls(Me).ToList()

			Select Case ctrl.GetType()
				Case GetType(ObraBex.ucDate)
					AddHandler DirectCast(ctrl, ObraBex.ucDate).ValuePressEnter, AddressOf MidetorControlLib_ValuePressEnter
				Case GetType(ObraBex.ucHelp)
					AddHandler DirectCast(ctrl, ObraBex.ucHelp).ValuePressEnter, AddressOf MidetorControlLib_ValuePressEnter
				Case GetType(ObraBex.ucNumber)
					AddHandler DirectCast(ctrl, ObraBex.ucNumber).ValuePressEnter, AddressOf MidetorControlLib_ValuePressEnter
				Case GetType(ObraBex.ucText)
					AddHandler DirectCast(ctrl, ObraBex.ucText).ValuePressEnter, AddressOf MidetorControlLib_ValuePressEnter
			End Select
		Next

	End Sub

	Private Sub MidetorControlLib_ValuePressEnter()


		Call CursorSteuerung("")

	End Sub

	''' <summary>
	''' Descendants of each child come before the direct children; only named controls whose type is
	''' exactly one of the four editors are kept, so subclasses are skipped.
	''' </summary>
	Private Function GetAllControls(ByVal Control As Control) _
		As IEnumerable(Of Control)

		Dim allControls = Control.Controls.Cast(Of Control)()

		Return allControls.SelectMany(Function(ctrl) GetAllControls(ctrl)) _
						  .Concat(allControls) _
						  .Where(Function(c) c.Name <> "" And (c.GetType Is GetType(ObraBex.ucText) _
																Or c.GetType Is GetType(ObraBex.ucNumber) _
																Or c.GetType Is GetType(ObraBex.ucHelp) _
																Or c.GetType Is GetType(ObraBex.ucDate)))


	End Function

	''' <summary>
	''' Value is inverted: True turns edit mode off and disables both group boxes, False turns
	''' editing on.
	''' </summary>
	Public Sub EnableButtons(ByVal Value As Boolean)
		bolEditMode = Not Value

		JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControls1)

		JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControls2)
		' Each jump button works only outside edit mode and when its help field holds an ID.
		sbTLFS_Orig.Enabled = Not bolEditMode And uchTLFS_Orig.ValueID <> ""
		sbuchTLFS_Sub.Enabled = Not bolEditMode And uchTLFS_Sub.ValueID <> ""

		ucBemDoc.EnableButtons(Value)

		ucLogistikWaren.EnableButtons(Value)
	End Sub

	Public Event OnCustomAction As LanreTo.DataAction

End Class
