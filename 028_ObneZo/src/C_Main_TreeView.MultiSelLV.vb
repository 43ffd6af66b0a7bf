#Region "Imports"

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net.Mail

#End Region ' Imports

Partial Public Class C_Main_TreeView

#Region "Public Methods"


	'---------------------------------------------------------------------------------
	' Checks whether the specified tree node is configured to support multi-select
	' list views (ListView). Maps dynamic node keys to their base node keys and then
	' determines multi-select support using a set of known node identifiers. Also
	' consults the DALCore custom menu data when available.
	'
	' NOTE: VB specialities
	'	Select case <string> uses <ck.ComputeStringHash()>
	'	https://github.com/dotnet/runtime/discussions/116939
	Public Shared Function tvNode_MultiSelLV(ByVal tvSelectedNode As String) As Boolean

		' Dynamic keys collapse to one base key so the Select below can match them. Strings.Left
		' returns the whole string when it is shorter, so short keys pass through unchanged.
		If Strings.Left(tvSelectedNode, 4) = "ADR_" Then
			tvSelectedNode = "ADR_"
		ElseIf Strings.Left(tvSelectedNode, 10) = "HAB_KOMBI_" Then
			tvSelectedNode = "HAB"
		ElseIf Strings.Left(tvSelectedNode, 7) = "RECHFA_" Then
			tvSelectedNode = "RECHFA"
		ElseIf Strings.Left(tvSelectedNode, 13) = "VERSAND_MAIL_" Or
			   Strings.Left(tvSelectedNode, 14) = "VERSAND_DRUCK_" Or
			   Strings.Left(tvSelectedNode, 15) = "VERSAND_INTERN_" Then
			' Mail, print and internal shipping nodes share one setting.
			tvSelectedNode = "VERSANDMAIL"
		ElseIf Strings.Left(tvSelectedNode, 12) = "HOLZVERTRAGE" Then
			tvSelectedNode = "HOLZVERTRAGE"

		End If

		' Check treenode for multiselect listview
		Select Case tvSelectedNode
			' Mapped base keys must appear here.
			Case "WALDPFLEGEVERTRAGE", "STEHIMPAPR", "HOLZVERTRAGE", "ADR_", "MITARBEIT_MONATRAP", "HAB",
				"BER_MEL", "TRANS_AUF", "LIEFERSCHEIN", "ANNAHMESCHEIN", "ANLIEFERBESTAETIGUNG", "PERSRECHTE", "RECHFA",
				"BM", "VERSANDMAIL", "CIM", "LEIST_FOERDER", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTVERTRAG", "WARENKATALOG"
				Return True
			Case Else
				Dim tvNodeMultiSel = False
				' Only custom nodes with a "CN" prefix are looked up; quotes are doubled so the
				' node tag stays a single SQL string literal.
				If tvSelectedNode.StartsWith("CN") Then tvNodeMultiSel = CBool(DorlaVex.C_Data.Table("SELECT MULTISELECT FROM CUSTOM_MENU WHERE NODE_TAG = '" & tvSelectedNode.Replace("'", "''") & "'").Rows(0)("MULTISELECT"))
				Return tvNodeMultiSel
		End Select

	End Function

#End Region ' Public Methods

End Class
