Imports LanviVo.EF6
Imports LanreTo
Imports CalbeTra
Imports DevExpress.XtraGrid
Imports Microsoft.Data.SqlClient
Imports JalviVia
Imports LanviVo
Imports DevExpress.XtraEditors
Imports WfpLocCore
Imports JaldeRio.Classes

Namespace WfpNGgen
Partial Public Class C_GenOld

	''' <summary>
	''' All state in this class is Shared. One set of lists and column groups serves every instance
	''' and every derived generator. A change made through one of them is seen by all the others.
	''' </summary>
	Private Shared _GVstrSQL As String

	''' <summary>
	''' Each constant is the first identifier of its generated column list. A list must stay below
	''' the next higher constant. For example, AlHABART has 100 identifiers (99900 to 99999) before
	''' AlHAB starts at 100000, and AlHabZert has 1000 (98900 to 99899).
	''' </summary>
	Public Const alHabZert_ColumnID As Integer = 98900
	Public Const alHABART_ColumnID As Integer = 99900
	Public Const alHAB_ColumnID As Integer = 100000
	Public Const alAuftrag_ColumnID As Integer = 300000
	Public Const alRech_ColumnID As Integer = 500000
	Public Const alLieferschein_ColumnID As Integer = 700000
	Public Const alHabVertrag_ColumnID As Integer = 900000
	''' <summary>
	''' This is a field count, not an identifier offset, so it is not part of the ordering above.
	''' </summary>
	Public Const alAdrKat_FieldCount As Integer = 1000

	Private Shared _GrUni_LieferscheinDetailFrei As StringsColumn
	Private Shared _GrUni_LieferscheinFrei As StringsColumn
	Private Shared _GrUni_CIMFrachtbrief As StringsColumn

	''' <summary>
	''' There is no setter, so only code inside C_GenOld can replace the SQL text.
	''' </summary>
	Public Shared ReadOnly Property GVstrSQL As String
		Get
			Return _GVstrSQL
		End Get
	End Property

	''' <summary>
	''' These properties are read-only, but they return the live List instances. A caller can still
	''' add, remove or reorder columns, and the change reaches every other user of the list.
	''' </summary>
	Protected Shared ReadOnly Property AlHabZert As List(Of GeneratorColumn)
		Get
			Return _alHabZert
		End Get
	End Property

	Protected Shared ReadOnly Property AlHABART As List(Of GeneratorColumn)
		Get
			Return _alHABART
		End Get
	End Property

	Protected Shared ReadOnly Property AlHAB As List(Of GeneratorColumn)
		Get
			Return _alHAB
		End Get
	End Property

	Protected Shared ReadOnly Property AlRech As List(Of GeneratorColumn)
		Get
			Return _alRech
		End Get
	End Property

	''' <summary>
	''' This returns the ReadOnly field directly. It returns Nothing until a value is assigned in a
	''' Shared constructor.
	''' </summary>
	Protected Shared ReadOnly Property AlAuftrag As List(Of GeneratorColumn)
		Get
			Return _alAuftrag
		End Get
	End Property

	Protected Shared ReadOnly Property AlHabVertrag As List(Of GeneratorColumn)
		Get
			Return _alHabVertrag
		End Get
	End Property

	Protected Shared ReadOnly Property AlLieferschein As List(Of GeneratorColumn)
		Get
			Return _alLieferschein
		End Get
	End Property

	Protected Shared ReadOnly Property LoadAlAuftragTypIZ As String
		Get
			Return _LoadAlAuftragTypIZ
		End Get
	End Property

#Region "Helper"

	''' <summary>
	''' These auto-implemented Shared properties are Nothing until assigned. A consumer that reads a
	''' group before setup must handle Nothing. Their setters are Protected, so any derived class
	''' can replace a group for the whole application.
	''' </summary>
	Protected Shared Property GrUni_Adr As StringsColumn
	Protected Shared Property GrUni_AdrFrei As StringsColumn
	Protected Shared Property GrUni_AdrErweitert As StringsColumn

	Protected Shared Property GrUniAdrKunde As StringsColumn
	Protected Shared Property GrUniAdrArbeiter As StringsColumn

	Protected Shared Property GrUni_AdrKategorienGruppen As StringsColumn

	Protected Shared Property GrUni_AdrAnsprechpartner As StringsColumn
	Protected Shared Property GrUni_AdrZugeordneteAdressen As StringsColumn
	Protected Shared Property GrUni_AdrBankverbindung As StringsColumn

	Protected Shared Property GrUni_AdrWaldbesitzer As StringsColumn

	Protected Shared Property GrUni_AdrZertifizierungen As StringsColumn

	Protected Shared Property GrUni_AdrBeitraege As StringsColumn

	Protected Shared Property GrUni_AdrGebuhren As StringsColumn
	Protected Shared Property GrUni_AdrJournal As StringsColumn
	Protected Shared Property GrUni_AdrDokumente As StringsColumn

	Protected Shared Property GrUni_AdrBelege As StringsColumn
	Protected Shared Property GrUni_AdrGemarkungen As StringsColumn
	Protected Shared Property GrUni_AdrQuasatore As StringsColumn
	Protected Shared Property GrUni_AdrLohn As StringsColumn
	Protected Shared Property GrUni_AdrLagerplatz As StringsColumn


	''' <summary>
	''' The Kopf groups hold header columns and the Frei groups hold free-field columns for the same
	''' area. Keep each pair together when adding a new area.
	''' </summary>
	Protected Shared Property GrUni_HabKopfDaten As StringsColumn
	Protected Shared Property GrUni_HabKopfFrei As StringsColumn
	Protected Shared Property GrUni_HabDaten As StringsColumn
	Protected Shared Property GrUni_HabDatenFrei As StringsColumn

	Protected Shared Property GrUni_HabLos As StringsColumn
	Protected Shared Property GrUni_HabLosfrei As StringsColumn
	Protected Shared Property GrUni_HabPolter As StringsColumn
	Protected Shared Property GrUni_HabPolterFrei As StringsColumn
	Protected Shared Property GrUni_HabVermarktung As StringsColumn

	Protected Shared Property GrUni_AuftragVermarktung As StringsColumn
	Protected Shared Property GrUni_AuftragAnfrage As StringsColumn
	Protected Shared Property GrUni_AuftragQuasator As StringsColumn
	Protected Shared Property GrUni_AuftragFrei As StringsColumn
	Protected Shared Property GrUni_AuftragWaren As StringsColumn

	Protected Shared Property GrUni_BmKopf As StringsColumn
	Protected Shared Property GrUni_BmKopfFrei As StringsColumn
	Protected Shared Property GrUni_BelegKopf As StringsColumn
	Protected Shared Property GrUni_BelegKLR As StringsColumn

	Protected Shared Property GrUni_GeoTypObejctTable As StringsColumn
	Protected Shared Property GrUni_GeoTypObejctField As StringsColumn

	Protected Shared Property GrUni_AngebotKopf As StringsColumn
	Protected Shared Property GrUni_AngebotWaren As StringsColumn
	Protected Shared Property GrUni_AngebotAbschlag As StringsColumn
	Protected Shared Property GrUni_AngebotMwSt As StringsColumn

	Protected Shared Property GrUni_RechnungKopf As StringsColumn
	Protected Shared Property GrUni_RechnungKopfFrei As StringsColumn
	Protected Shared Property GrUni_RechnungWaren As StringsColumn
	Protected Shared Property GrUni_RechnungAbschlag As StringsColumn
	Protected Shared Property GrUni_RechnungMwSt As StringsColumn


	Protected Shared Property GrUni_VertragKopf As StringsColumn
	Protected Shared Property GrUni_VertragAdrKunde As StringsColumn
	Protected Shared Property GrUni_VertragWaren As StringsColumn
	Protected Shared Property GrUni_VertragPreise As StringsColumn
	Protected Shared Property GrUni_VertragMengen As StringsColumn

	Protected Shared Property GrUni_BereitsMeldung As StringsColumn

	Protected Shared Property GrUni_TransportAuftrag As StringsColumn
	Protected Shared Property GrUni_Lieferschei As StringsColumn
	Protected Shared Property GrUni_LieferscheinDetail As StringsColumn
	Protected Shared Property GrUni_LieferscheinWaren As StringsColumn
	Protected Shared Property GrUni_LieferscheinVermarktung As StringsColumn

#End Region
End Class
End Namespace
