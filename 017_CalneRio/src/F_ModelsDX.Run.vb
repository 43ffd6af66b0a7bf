' Run sets up and shows a modal dialog for choosing a model from a tree list, then reports the
' choice back to the caller. The caller's arguments are first copied into form fields. The
' relation string and the import data then decide the column captions, widths, visibility and
' read-only flags. The grid is filled, the form position is loaded and the dialog is shown. When
' it closes, the Tag of the focused node is written back through the ByRef id and bolChange is
' returned.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.Gallery
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Menu
Imports DevExpress.XtraWaitForm
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo

Partial Public Class F_ModelsDX
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcModelDx As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' The property has no As clause, so it returns bolModelSaved typed as Object.
    ''' </summary>
    Public ReadOnly Property IsModelSaved
        Get
            Return bolModelSaved
        End Get
    End Property

    ''' <summary>
    ''' This shorter overload passes Nothing as the second stream and 0 for both model ids.
    ''' </summary>
    Public Function Run(ByVal pRelation As String, ByVal pModels As String, ByRef pIdSelectedByRef As Integer, ByRef pStreamByRef As Stream) As Boolean
        Return Run(pRelation, pModels, pIdSelectedByRef, pStreamByRef, Nothing, 0, 0)
    End Function

    Public Function Run(ByVal pRelation As String, ByVal pModels As String, ByRef pIdSelectedByRef As Integer, ByRef pStreamByRef As Stream, ByRef pStreamByRef2 As Stream, ByVal pIdModelView As Integer, ByVal pIdModelSel As Integer) As Boolean

        ' The parameters are stored first because every later step in Run reads the fields, not
        ' the arguments.
        strRelation = pRelation
        strModels = pModels
        IdSelected = pIdSelectedByRef
        ioStream = pStreamByRef
        ioStream2 = pStreamByRef2
        IdModelView = pIdModelView
        IdModelSelected = pIdModelSel

        ' Any relation containing "KOMBI_" switches to combined mode and the MODELS_KOMBI table;
        ' otherwise strTable keeps its existing value.
        If pRelation.Contains("KOMBI_") Then
            istKombiModel = True
            strTable = "MODELS_KOMBI"
        End If
        Dim dt As DataTable = C_Data.Table("SELECT KURZ FROM ACL WHERE ID = " & C_SharedData.ID_ACL)
        ' When the ACL query returns no row, strACL becomes empty instead of raising an error.
        If dt.Rows.Count = 0 Then strACL = "" Else strACL = dt.Rows(0).Item(0).ToString
        dt = Nothing

        ColString = C_Loc.LoadColString(0, "182,194,217,220,221,739,2641,2851", "")
        ColString2 = C_Loc.LoadColString(2, "3497", "")

        C_Loc.LoadFormStrings(Me, True)
        Dim objFormAction As New C_FormAction(Me)
        objFormAction.InitCustomActionMenu()

        If istKombiModel Then Me.Text = ColString("739")

        strKuUidModels = ""
        ' strModels is read as alternating key and value lines, so the line after "KU_UID" is its
        ' value. For example, "KU_UID" & vbCrLf & "A7" & vbCrLf splits into three items with
        ' UBound 2. The loop then runs i = 0 to 1 and picks "A7". Stopping at UBound - 1 keeps i +
        ' 1 in range, and the last match wins.
        If IsImport() Then
            Dim strModel() As String = Split(strModels, vbCrLf)
            Dim i As Integer
            For i = 0 To UBound(strModel) - 1
                If strModel(i) = "KU_UID" And strModel(i + 1) <> "" Then strKuUidModels = strModel(i + 1)
            Next
        End If

        istGlobalModel = C_AppSettings.GetAppSettings(Of Boolean)("GLOBAL_MODEL")
        istSublevelesModel = C_AppSettings.GetAppSettings(Of Boolean)("SUBLEVELS_MODELL")

        istSpeichernModelle = True

        tlModel.Columns(0).Caption = ColString("217")
        tlModel.Columns(1).Caption = ColString("220")
        tlModel.Columns(2).Caption = "L"
        tlModel.Columns(2).ToolTip = ColString("2641")
        tlModel.Columns("B").Caption = ColString2("3497")
        tlModel.Columns(4).Caption = ColString("2641")
        tlModel.Columns(4).ToolTip = ColString("2641")
        tlModel.Columns(5).Caption = ColString("194")
        tlModel.Columns(6).Caption = ColString("182")
        ' IIf evaluates both lookups, and only the caption it selects is used.
        tlModel.Columns(7).Caption = IIf(istKombiModel, ColString("739"), ColString("221"))
        tlModel.Columns(9).Caption = ColString("2851")

        If istKombiModel Then
            ' Column B appears only for KOMBI_HAB, and it is editable only when the KOMBI_MODEL
            ' setting is true.
            tlModel.Columns("B").Visible = strRelation = "KOMBI_HAB"
            tlModel.Columns("B").OptionsColumn.ShowInCustomizationForm = strRelation = "KOMBI_HAB"
            tlModel.Columns("B").OptionsColumn.ReadOnly = Not C_AppSettings.GetAppSettings(Of Boolean)("KOMBI_MODEL")

            tlModel.Columns(5).Visible = True
            tlModel.Columns(5).OptionsColumn.ShowInCustomizationForm = True
            tlModel.Columns(6).Visible = True
            tlModel.Columns(6).OptionsColumn.ShowInCustomizationForm = True

            tlModel.Columns(5).Width = 126
            tlModel.Columns(6).Width = 126
            tlModel.Columns(7).Width = 156

        Else
            ' Without a KU_UID value, column 7 gets the width that column 9 would otherwise share.
            If strKuUidModels = "" Then
                tlModel.Columns(7).Width = 400
            Else
                tlModel.Columns(7).Width = 250
                tlModel.Columns(9).Width = 150
            End If
        End If

        ' The grid is filled before EnableButtons reads the focused node.
        RefreshGrid(0)

        ' Strings.Left returns the whole string when it is shorter than the count, so short
        ' relations simply fail these prefix tests.
        If Strings.Left(strRelation, 11) = "CURSOR_HAB_" Or
            Strings.Left(strRelation, 17) = "FOLGE_FELDER_HAB_" Or
            Strings.Left(strRelation, 7) = "HAB_LOS" Then

            tlcChkGlobal.OptionsColumn.ReadOnly = True
            tlcChkSubLevel.OptionsColumn.ReadOnly = True

        Else
            tlcChkGlobal.OptionsColumn.ReadOnly = Not istGlobalModel
            ' istSpeichernModelle was set True above, so the sublevel column is editable in this
            ' branch.
            tlcChkSubLevel.OptionsColumn.ReadOnly = Not istSpeichernModelle

        End If

        With tlModel
            EnableButtons(.FocusedNode)
        End With

        If istKombiModel Then
            Me.Name = "F_ModelsDX_Kombi"

            C_Position.LoadFormDX(Me)
        Else
            C_Position.LoadFormDX(Me)
        End If

        ' These settings come after LoadFormDX, so they are the last ones made before the dialog
        ' opens.
        If Not istKombiModel Then
            tlModel.Columns("B").Visible = False
            tlModel.Columns("B").OptionsColumn.ShowInCustomizationForm = False
            tlModel.Columns(5).Visible = False
            tlModel.Columns(5).OptionsColumn.ShowInCustomizationForm = False
            tlModel.Columns(6).Visible = False
            tlModel.Columns(6).OptionsColumn.ShowInCustomizationForm = False
        End If

        ' Column 8 is hidden in every mode.
        tlModel.Columns(8).Visible = False
        tlModel.Columns(8).OptionsColumn.ShowInCustomizationForm = False

        ' The KU_UID column and the ribbon group appear only when the import scan found a value.
        tlModel.Columns("KU_UID").Visible = strKuUidModels <> ""
        tlModel.Columns("KU_UID").OptionsColumn.ShowInCustomizationForm = strKuUidModels <> ""
        rpgKU_UID.Visible = strKuUidModels <> ""

        Me.ShowDialog()

        ' ShowDialog blocks until the form closes. Then the node Tag is converted to Integer, or 0
        ' is returned when no node has focus.
        If Not (tlModel.FocusedNode Is Nothing) Then pIdSelectedByRef = tlModel.FocusedNode.Tag Else pIdSelectedByRef = 0

        Return bolChange

    End Function

End Class
