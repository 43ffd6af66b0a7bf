' Edits the header field mapping of an import model. Run loads localized texts, the model menu and
' a lookup of column names, shows the form modally and returns the chosen model ID through its
' ByRef parameter. InitModelle rebuilds the model submenu and calls Model_Changed on the selected
' entry. Model_Changed copies that entry onto bsiModelle and reloads the grid through RefreshHS.
' bsiModelle.Name carries the current model ID as text and is read by Run, Modelle_Show and
' Model_Changed. Models turns the grid rows and the uchHabArt choice into tab-separated text for
' F_ModelsDX.
Imports LanviVo
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Columns
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports CalbeTra
Imports JalviVia
Imports Microsoft.Data.SqlClient

Partial Public Class F_Imp_Kopf_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pIdModelsByRef is both input and output: it picks the model first shown and, after the
    ''' dialog closes, receives the model then selected.
    ''' </summary>
    Public Sub Run(ByRef pIdModelsByRef As Integer, ByRef pArrListColNameByRef As ArrayList, ByVal pKuUID As String)

        ' ----- Übernahmeparameter aufnehmen
        KuUID = pKuUID

        ' ----- Darstellung laden
        C_Loc.LoadFormStrings(Me, True)
        Dim sAct As New C_FormAction(Me)
        sAct.InitCustomActionMenu()
        ' Cleared before InitModelle, so RefreshHS sets it only when the chosen model stores a
        ' HAB.ID_T_HABART row.
        uchHabArt.Value = ""

        ' If several T_HABART rows match, only the first one's LANG is shown.
        Dim tbl As DataTable = C_Data.Table("SELECT LANG FROM T_HABART WHERE ISNULL(UNZULASSIG,0)=0 AND IMP_JALVEVIA_WERKS = 1")
        If tbl.Rows.Count > 0 Then
            uctHabartSt.Value = tbl.Rows(0)("LANG").ToString
        End If
        tbl = Nothing

        ' ----- Text laden
        Dim col As Collection
        col = C_Loc.LoadColString(2, "1511,1516,1517,1809,1810,4130", "")
        gvMain.ViewCaption = col("1511")

        ' ----- Modelle laden
        InitModelle(pIdModelsByRef)

        '   ----- Lookup-Dataate befüllen
        Dim dtbl As New DataTable
        dtbl.Columns.Add("ID", GetType(System.String))
        dtbl.Columns.Add("KURZ", GetType(System.String))
        ' The empty first row gives the lookup a blank choice ahead of the column names.
        dtbl.Rows.Add(dtbl.NewRow)
        For i = 0 To pArrListColNameByRef.Count - 1
            ' For "Fixtext" and "Textbaustein", the localized texts 1810 and 4130 go in as the
            ' second addRow argument while the raw name stays the third; any other name is passed
            ' unchanged for both.
            Select Case pArrListColNameByRef.Item(i)
                Case "Fixtext"
                    Call addRow(dtbl, CStr(col("1810")), pArrListColNameByRef.Item(i))
                Case "Textbaustein"
                    Call addRow(dtbl, CStr(col("4130")), pArrListColNameByRef.Item(i))
                Case Else
                    Call addRow(dtbl, pArrListColNameByRef.Item(i), pArrListColNameByRef.Item(i))
            End Select
        Next

        ' ----- Felder einrichten
        GridColumn1.ColumnEdit = C_GridDX.FormatLookUpEdit(dtbl)
        GridColumn1.OptionsColumn.AllowEdit = True
        GridColumn1.Caption = col("1516")
        AddHandler CType(GridColumn1.ColumnEdit, RepositoryItemLookUpEdit).EditValueChanged, AddressOf GridColumn1_EditValueChanged

        GridColumn2.ColumnEdit = C_GridDX.FormatLookUpEdit(FillRepositoryItemComboBox2())
        GridColumn2.OptionsColumn.AllowEdit = True
        GridColumn2.Caption = col("1517")

        GridColumn3.OptionsColumn.AllowEdit = True
        GridColumn3.Caption = col("1809")

        ' ----- Den Load-Vorgang abschließen und zur Form verweilen
        bolLoad = False
        ' ShowDialog blocks here until the form closes, so the line after it reads the last model
        ' chosen.
        Me.ShowDialog()

        ' ----- Modelle ID mitgeben
        pIdModelsByRef = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)

    End Sub

#Region "Tabelle ->Refresh"
    ''' <summary>
    ''' Rows whose FELD_WFP is HAB.ID_T_HABART or PREISEINH stay out of the grid; the
    ''' HAB.ID_T_HABART row is shown through uchHabArt instead.
    ''' </summary>
    Private Sub RefreshHS(ByVal pIdModels As Integer)
        '   ----- Grid füllen
        Dim str As String = "SELECT FELD_XML,FELD_WFP,FIXTEXT FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & pIdModels & " AND NOT (FELD_WFP IN ('HAB.ID_T_HABART','PREISEINH'))"
        gcMain.DataSource = C_Data.Table(str)

        '   ----- UCH Habartsystem befüllen
        str = "SELECT ID,LANG FROM T_HABART WHERE ID IN (SELECT FELD_XML FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & pIdModels & " And FELD_WFP = 'HAB.ID_T_HABART')"
        Dim tbl As DataTable = C_Data.Table(str)
        ' With no stored HAB.ID_T_HABART row, uchHabArt is emptied so a value from the previous
        ' model does not remain.
        If tbl.Rows.Count = 0 Then
            uchHabArt.Value = ""
        Else
            uchHabArt.ValueID = tbl.Rows(0)("ID").ToString
            uchHabArt.Value = tbl.Rows(0)("LANG").ToString
        End If
        tbl = Nothing
    End Sub
#End Region

#Region "Datei ->Schließen"
    Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' ----- Schließen der Form
        Me.Close()
    End Sub
#End Region

#Region "Modelle -> SubItems"
    Private Sub Modelle_Show()
        ' ----- ID des Modells in Erfahrung bringen
        Dim idModels As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)

        ' ----- Forms laden
        Using frm As New F_ModelsDX
            ' Models() runs before the dialog opens, so F_ModelsDX gets the grid contents as they
            ' are at this moment.
            frm.Run(strRelation, Models(), idModels, Nothing)
        End Using

        ' ----- Modelle neu laden
        InitModelle(idModels)

    End Sub
    Private Sub InitModelle(ByVal pIdModels As Integer)
        ' ===== Löschen der verfügbaren Items in dem BarSubMenü
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        DirectCast(bsiModelle, BarCustomContainerItem).ItemLinks.Clear()

        '   ----- Modelle befüllen... lesen
        Dim col As Collection
        col = C_Loc.LoadColString(0, "214", "")
        ' The first entry has Name 0 and an empty Tag; bli starts on it, so it is the default
        ' selection.
        Dim bbi As New BarButtonItem(RibbonControl.Manager, col("214"))
        AddHandler bbi.ItemClick, AddressOf Model_Changed
        bbi.Tag = ""
        bbi.Name = 0
        Dim bli As BarItemLink = DirectCast(bsiModelle, BarLinkContainerItem).AddItem(bbi)

        ' ----- Modelle einfüllen
        Dim tbl As DataTable = C_Data.Table("wfp_MODELS_REL_SEL", {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, strRelation)})
        For i = 0 To tbl.Rows.Count - 1
            ' ----- BarButtonItem bereitstellen
            bbi = New BarButtonItem(RibbonControl.Manager, tbl.Rows(i)("NAME").ToString)
            bbi.Tag = tbl.Rows(i)("MODEL").ToString
            bbi.Name = tbl.Rows(i)("ID").ToString

            ' ----- Ist dieses Modelle selektiert?
            If tbl.Rows(i)("ID").ToString = pIdModels.ToString Then
                bli = DirectCast(bsiModelle, BarLinkContainerItem).AddItem(bbi)
            Else
                DirectCast(bsiModelle, BarLinkContainerItem).AddItem(bbi)
            End If

            ' ----- Handler einbinden und hinzufügen
            AddHandler bbi.ItemClick, AddressOf Model_Changed
        Next
        tbl = Nothing

        ' ----- Datalayout vorab einmal aufrufen
        Call Model_Changed(bli, Nothing)

    End Sub
#End Region

#Region "1=Modelle -> Modelle sind aktiviert"
    Private Sub Model_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ' ----- Die Sichtbarkeit des Items ItemGrouping
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If

        ' =====  Tabelle befüllen
        Call RefreshHS(bsiModelle.Name)

    End Sub
#End Region

#Region "1 -> Additional Action -> Konfigurationen -> Modelle"
    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' CloseEditor commits a cell still being edited, so the check below sees its value.
        gvMain.CloseEditor()
        For i = 0 To gvMain.RowCount - 1
            Dim rHandle As Integer = gvMain.GetRowHandle(i)
            ' The first row with an empty FELD_XML or FELD_WFP shows message FE-GL-10 and stops
            ' before the model dialog opens.
            If gvMain.GetRowCellValue(rHandle, "FELD_XML").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.OK, "", "")
                Exit Sub
            End If
            If gvMain.GetRowCellValue(rHandle, "FELD_WFP").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.OK, "", "")
                Exit Sub
            End If
        Next
        '   ----- Modelle anzeigen
        Call Modelle_Show()

    End Sub
#End Region

#Region "gvHS - Popupmenu - Eingaben Sperren"
    Private Sub gvHS_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        '   ----- Popup - alle Einträge verbergen
        C_GridDX.AllMenuInVisible(e)
    End Sub
#End Region

#Region "Zeile hinzufügen"
    Private Sub sbAdd_Click(sender As System.Object, e As System.EventArgs) Handles sbAdd.Click
        '   ----- neue Zeile
        gvMain.AddNewRow()
    End Sub
#End Region

#Region "Zeile löschen"
    Private Sub sbDel_Click(sender As System.Object, e As System.EventArgs) Handles sbDel.Click
        '   ----- Zeile löschen
        If gvMain.FocusedRowHandle >= 0 Then
            gvMain.DeleteRow(gvMain.FocusedRowHandle)
        End If
    End Sub
#End Region

#Region "Exportdatei für den Import erstellen"
    ''' <summary>
    ''' Output lines are "KU_UID", KuUID, "MODELS_IMP_KOPF", then one line per grid row; for example
    ''' a row with X, Y, Z gives "X&lt;tab&gt;Y&lt;tab&gt;Z".
    ''' </summary>
    Private Function Models() As String
        gvMain.CloseEditor()
        Dim str_modell = "KU_UID" & vbNewLine & KuUID
        str_modell = str_modell & vbNewLine & "MODELS_IMP_KOPF"
        For i = 0 To gvMain.RowCount - 1
            Dim rHandle As Integer = gvMain.GetRowHandle(i)
            str_modell = str_modell & vbNewLine & gvMain.GetRowCellValue(rHandle, "FELD_XML") & vbTab & gvMain.GetRowCellValue(rHandle, "FELD_WFP") & vbTab & gvMain.GetRowCellValue(rHandle, "FIXTEXT").ToString
        Next
        If uchHabArt.ValueID <> "" Then
            ' The trailing tab keeps three fields per line, with an empty third field for the
            ' HAB.ID_T_HABART entry.
            str_modell = str_modell & vbNewLine & uchHabArt.ValueID & vbTab & "HAB.ID_T_HABART" & vbTab
        End If

        Return str_modell
    End Function
#End Region

End Class
