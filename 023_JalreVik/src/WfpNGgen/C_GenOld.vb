' Holds class-wide shared state for column generation: fixed integer column-ID bases, plus
' read-only properties that expose shared lists and strings held in private fields. Every member
' is Shared, so all callers read one copy of this state, and the fields must be assigned before
' the properties give useful values.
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
	''' Private with no setter, so only code in this class can assign it; until then GVstrSQL
	''' returns Nothing.
	''' </summary>
	Private Shared _GVstrSQL As String

	''' <summary>
	''' Ascending column-ID bases: the first three are 1000 and then 100 apart, and each later one
	''' is 200000 above the previous.
	''' </summary>
	Public Const alHabZert_ColumnID As Integer = 98900
	Public Const alHABART_ColumnID As Integer = 99900
	Public Const alHAB_ColumnID As Integer = 100000
	Public Const alAuftrag_ColumnID As Integer = 300000
	Public Const alRech_ColumnID As Integer = 500000
	Public Const alLieferschein_ColumnID As Integer = 700000
	Public Const alHabVertrag_ColumnID As Integer = 900000
	Public Const alAdrKat_FieldCount As Integer = 1000

	Private Shared _GrUni_LieferscheinDetailFrei As StringsColumn
	Private Shared _GrUni_LieferscheinFrei As StringsColumn
	Private Shared _GrUni_CIMFrachtbrief As StringsColumn

	Public Shared ReadOnly Property GVstrSQL As String
		Get
			Return _GVstrSQL
		End Get
	End Property

	''' <summary>
	''' Returns the shared list instance itself, so a caller that adds or removes items changes it
	''' for every other caller.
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

End Class
End Namespace
