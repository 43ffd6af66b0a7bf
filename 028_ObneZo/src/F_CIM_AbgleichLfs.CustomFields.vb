' Adapts a form that matches CIM headers with delivery-note detail rows, adding columns to its
' source tables and wiring its detail grids. RefreshDataMasterCustomFields and
' RefreshDataDetailCustomFields add columns to the given DataTable in place. Both feed a
' comma-separated ID list to RefreshDataAddVermData, which adds four columns per billing category
' through AddColumnToDt. The master path also appends CUST_COL_ columns from a stored procedure.
' PrefillData and ShowGridHelpLFS add detail rows through AddDetailData and then call
' ActualizeGridDatasource, and the help grid can open a delivery note through OpenLFSForm.
Imports System.Collections.Generic
Imports System.Linq
Imports LanviVo
Imports DorlaVex
Imports DevExpress.XtraGrid.Columns
Imports LanreTo
Imports CalneRio
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports Microsoft.Data.SqlClient


Partial Public Class F_CIM_AbgleichLfs
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns the localized caption for a known field by looking up a fixed ColString key. For
    ''' example "MENGE" yields ColString("2547"), and any unlisted field name returns
    ''' fieldCaptionDef unchanged.
    ''' </summary>
    Private Function getCaptionLFS(fieldName As String, fieldCaptionDef As String) As String
        Select Case fieldName
            Case "LI_NUMMER" : Return ColString("2215") 'LFS
            Case "NUMMER_EXTERN" : Return ColString("2217") 'LFS
            Case "ORDNUNG" : Return ColString("2545") 'LFS
            Case "PROJEKT_NUMMER" : Return ColString("2546") 'LFS
            Case "T_TRANSPORTMITTEL_KURZ" : Return ColString("2209") 'LFS
            Case "TRANSPORTMITTEL_NR" : Return ColString("2210") 'LFS
            Case "AUFTRAG_NAME" : Return ColString("1557") 'LFS
            Case "AUFTRAG_NUMMER" : Return ColString("1556") 'LFS
            Case "T_HOLZSORTE_KURZ" : Return ColString("2211") 'LFS detail holzsorte wird im LFS feld gepeichert und bei der rechnung als produkt exportiert
            Case "T_HOLZART_KURZ" : Return ColString("487")
            Case "MENGE" : Return ColString("2547") 'Menge
            Case "T_ME_KURZ" : Return ColString("511") 'Masseinheit.
            Case "STUCK" : Return ColString("2142") 'Stück LFS
            Case "LAGER" : Return ColString("2544")
            Case "LAGER_NR" : Return ColString("2543") 'Lager
            Case "BM_NUMMER" : Return ColString("2191") 'BMNummer
            Case "TA_NUMMER" : Return ColString("2192") 'TANummer
            Case "NUMMER_DCN" : Return ColString("2219") 'DCN-Nummer
            Case Else : Return fieldCaptionDef
        End Select
    End Function

    ''' <summary>
    ''' Builds a button-only editor for detail rows in which each button carries a string Tag. When
    ''' a button is clicked, that tag ("DEL", "CHECK" or "UNCHECK") is handed to onClickAction, so
    ''' the caller decides what each button does.
    ''' </summary>
    Private Function LfsButtonEdit(ByVal onClickAction As Func(Of String, Boolean)) As RepositoryItemButtonEdit
        Dim ribeBTN As New RepositoryItemButtonEdit
        ' Clearing first leaves the editor with exactly the tagged buttons added below.
        ribeBTN.Buttons.Clear()
        ribeBTN.AutoHeight = False
       
        ribeBTN.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete) With {
            .ToolTip = "Löschen",
            .Tag = "DEL"
        })
        ' When isAutoAblegleich is set, only the delete button is offered. Otherwise the plus and
        ' minus buttons are added after it.
        If Not isAutoAblegleich Then
            ribeBTN.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus) With {
                                    .ToolTip = "Hinzufügen",
                                    .Tag = "CHECK"
                                })

            ribeBTN.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Minus) With {
                                    .ToolTip = "Entfernen",
                                    .Tag = "UNCHECK"
                                })
        End If
       

        ribeBTN.Name = "ribeBTN"

        ' Hides the text part so the cell shows only the buttons.
        ribeBTN.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        ' The click handler ignores senders that are not a ButtonEdit and forwards the clicked
        ' button's Tag, e.g. "CHECK" for the plus button.
        AddHandler ribeBTN.ButtonClick, Sub(sender, e)
                                            Dim edit = TryCast(sender, ButtonEdit)
                                            If edit Is Nothing Then Return
                                            Dim buttonTag = CStr(e.Button.Tag)

                                            If onClickAction(buttonTag) = False Then
                                                Exit Sub
                                            End If
                                        End Sub

        Return ribeBTN
    End Function

    ''' <summary>
    ''' Locks a detail GridView into a fixed layout with manual column widths and no footer, group
    ''' panel, grouping, quick hide, filtering or find panel.
    ''' </summary>
    Private Sub DetailGridViewApperance(pGv As DevExpress.XtraGrid.Views.Grid.GridView)
        With pGv.OptionsView
            .ColumnAutoWidth = False
            .ShowFooter = False
            .ShowGroupPanel = False
        End With

        With pGv.OptionsCustomization
            .AllowGroup = False
            .AllowQuickHideColumns = False
            .AllowFilter = False
        End With

        With pGv.OptionsFind
            .AllowFindPanel = False
            .AlwaysVisible = False
        End With

        ' Best-fit runs after ColumnAutoWidth is turned off, so the computed widths are kept
        ' instead of being stretched to the view width.
        pGv.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Joins the ID of every row into a list such as "5,7,9" and adds the billing columns in "LFS"
    ''' mode. Nothing happens when IDsCIM is empty or the table has no rows.
    ''' </summary>
    Private Sub RefreshDataDetailCustomFields(ByRef pDtSourceByRef As DataTable)
        If IDsCIM = "" Then Exit Sub
        Dim rowIDs As String = ""
        For k = 0 To pDtSourceByRef.Rows.Count - 1
            rowIDs &= If(rowIDs = "", "", ",") & pDtSourceByRef.Rows(k).Item("ID").ToString
        Next
        If rowIDs = "" Then Exit Sub
        RefreshDataAddVermData(pDtSourceByRef, rowIDs, "LFS")
    End Sub




    'Kopfbereich anpassen
    Private Sub RefreshDataMasterCustomFields(ByRef pDtSourceByRef As DataTable)
        ' The billing-category columns are added only when IDsCIM is set, but the stored-procedure
        ' columns below are added in every case.
        If (IDsCIM <> "") Then
            Dim rowIDs As String = ""
            For k = 0 To pDtSourceByRef.Rows.Count - 1
                rowIDs &= If(rowIDs = "", "", ",") & pDtSourceByRef.Rows(k).Item("ID")
            Next
            If rowIDs <> "" Then RefreshDataAddVermData(pDtSourceByRef, rowIDs, "CIM")
        End If

        Dim dtData As DataTable
        ' Field(Of Integer) expects every row to have a non-null integer ID.
        Dim lstIdsCimMatched As List(Of Integer) = pDtSourceByRef.
     AsEnumerable().
     Select(Function(r) r).
     Select(Function(i) i.Field(Of Integer)("ID")).
     ToList()
        Dim idsCIMMatched As String = String.Join(",", lstIdsCimMatched.ToArray())
        ' The procedure receives the joined header IDs plus the current user and ACL IDs. The
        ' NVarChar parameter length is taken from the string itself.
        dtData = C_Data.Table("cust_wfp_CIM_KOPF_ABGLEICH_DATA_SEL",
                        New SqlParameter() {C_Data.ParBindNVarCh("pIDs_CIM", idsCIMMatched.Length, idsCIMMatched),
                                  C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                  C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
                                  )
        ' Each result column except the key ID_CIM_KOPF is copied under a name built from its
        ' position, e.g. index 3 becomes CUST_COL_3. Its caption is kept, so the grid shows the
        ' procedure's heading.
        For i As Integer = 0 To dtData.Columns.Count - 1
            Dim colName As String = dtData.Columns(i).ColumnName
            If colName = "ID_CIM_KOPF" Then Continue For
            Dim newColName As String = "CUST_COL_" & i
            Dim newColumn As New DataColumn(newColName, dtData.Columns(i).DataType) With {
               .Caption = dtData.Columns(i).Caption
            }

            pDtSourceByRef.Columns.Add(newColumn)
            If dtData.Rows.Count > 0 Then
                For j As Integer = 0 To pDtSourceByRef.Rows.Count - 1
                    Dim idCIMKOPF As Integer = pDtSourceByRef.Rows(j).Item("ID")
                    ' Each source row takes values from the first result row whose ID_CIM_KOPF
                    ' equals its ID. Rows without a match keep DBNull in the new column.
                    Dim dataRetreive As DataRow = dtData.AsEnumerable().
                                                Where(Function(dr) dr.Item("ID_CIM_KOPF") = idCIMKOPF).
                                                Select(Function(r) r).
                                                ToList().
                                                FirstOrDefault()
                    If Not dataRetreive Is Nothing Then
                        pDtSourceByRef.Rows(j).Item(newColName) = dataRetreive.Item(dtData.Columns(i).ColumnName)

                    End If
                Next

            End If
        Next
    End Sub

    ''' <summary>
    ''' tblTyp "LFS" reads LIEFERSCHEIN_RECH_DATA keyed by ID_LIEFERSCHEIN_DETAIL. Any other value
    ''' reads CIM_RECH_DATA keyed by ID_CIM_KOPF.
    ''' </summary>
    Private Sub RefreshDataAddVermData(ByRef pDtSourceByRef As DataTable, ByVal rowIDs As String, ByVal tblTyp As String)
        Dim tLFSVerm As String = If(tblTyp = "LFS", "LIEFERSCHEIN_RECH_DATA", "CIM_RECH_DATA")
        Dim colIDForRechData As String = If(tblTyp = "LFS", "ID_LIEFERSCHEIN_DETAIL", "ID_CIM_KOPF")

        ' The temporary #IDS table holds the split ID list for the join below and is dropped at
        ' the end of this method. Single quotes are doubled so the list stays inside the SQL
        ' string literal.
        C_Data.ExecuteSQL("CREATE TABLE #IDS (ID int PRIMARY KEY)")
        C_Data.ExecuteSQL("INSERT INTO  #IDS (ID) SELECT ID from dbo.Split('" & rowIDs.Replace("'", "''") & "')")

        ' Every category that is allowed and marked for invoicing is paired with every ID through
        ' the "1=1" join, and billing data is attached by a left join. Categories appear even
        ' without data, with ID_ITEM then null. The category name uses LANG and falls back to
        ' KURZ.
        Dim dtResult As DataTable = C_Data.Table(
            String.Format("SELECT RD.ID, RD.{0} ID_ITEM ,  ISNULL(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) AS T_KAT_ADRESS_LANG ", colIDForRechData) &
            " ,ADR.KURZBEZEICHNUNG ADR_KURZBEZEICHNUNG " &
            " ,VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER " &
            " ,RD.PREIS_EINH ,T_ME.KURZ T_ME_KURZ ,T_KAT_ADRESS.TYP " &
            " FROM T_KAT_ADRESS  " &
            " LEFT JOIN #IDS M on 1=1 " &
            String.Format(" left join {0} RD on RD.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID AND RD.{1} = M.ID ", tLFSVerm, colIDForRechData) &
            "  left join VERTRAG_KOPF  on VERTRAG_KOPF.ID = RD.ID_VERTRAG_KOPF  " &
            " left join T_ME  on T_ME.ID = RD.ID_T_ME  " &
            " left join ADR  on ADR.ID = RD.ID_ADR" &
            " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0)=0 AND ISNULL(T_KAT_ADRESS.IST_RECHNUNG,0)=1 ")
        ' Each result row ensures four columns named from the category TYP, such as K_ADR,
        ' K_VERTRAG, K_PREIS_EINH and K_ME for TYP "K". Their captions read "<category> - <text>".
        ' Repeated rows of the same category reuse the existing columns.
        For i As Integer = 0 To dtResult.Rows.Count - 1
            Dim typeColKat As Object = dtResult.Rows(i).Item("TYP")
            AddColumnToDt(pDtSourceByRef, typeColKat & "_ADR", String.Format("{0} - {1} ", dtResult.Rows(i).Item("T_KAT_ADRESS_LANG").ToString(), ColString("728")))
            AddColumnToDt(pDtSourceByRef, typeColKat & "_VERTRAG", String.Format("{0} - {1} ", dtResult.Rows(i).Item("T_KAT_ADRESS_LANG").ToString(), ColString("729")))
            AddColumnToDt(pDtSourceByRef, typeColKat & "_PREIS_EINH", String.Format("{0} - {1} ", dtResult.Rows(i).Item("T_KAT_ADRESS_LANG").ToString(), ColString("724")))
            AddColumnToDt(pDtSourceByRef, typeColKat & "_ME", String.Format("{0} - {1} ", dtResult.Rows(i).Item("T_KAT_ADRESS_LANG").ToString(), ColString("723")))
            ' Prefixing "0" turns a null ID_ITEM (empty text) into 0 and "42" into 42. Category
            ' rows without billing data therefore only create columns and fill no values.
            Dim iID_Item As Integer = CInt("0" & dtResult.Rows(i).Item("ID_ITEM").ToString)

            If iID_Item > 0 Then
                ' The billing values go to the source row whose ID equals the billing row's item
                ' ID.
                Dim dr As DataRow = pDtSourceByRef.AsEnumerable().Where(Function(t) t.Item("ID") = iID_Item).Select(Function(t) t).FirstOrDefault()
                If Not dr Is Nothing Then
                    dr.Item(typeColKat & "_ADR") = dtResult.Rows(i).Item("ADR_KURZBEZEICHNUNG")
                    dr.Item(typeColKat & "_VERTRAG") = dtResult.Rows(i).Item("VERTRAG_KOPF_NUMMER")
                    dr.Item(typeColKat & "_PREIS_EINH") = dtResult.Rows(i).Item("PREIS_EINH")
                    dr.Item(typeColKat & "_ME") = dtResult.Rows(i).Item("T_ME_KURZ")
                End If
            End If
        Next
        dtResult = Nothing
        C_Data.ExecuteSQL("DROP TABLE #IDS ")
    End Sub

    ''' <summary>
    ''' Returns the column of that name if it already exists, otherwise adds a new one. The caption
    ''' is set only on creation, and a new column has the default String data type.
    ''' </summary>
    Private Function AddColumnToDt(pDtSourceByRef As DataTable, strColName As String, strCaption As String) As DataColumn
        Dim _newCol As DataColumn
        If pDtSourceByRef.Columns.Contains(strColName) Then
            _newCol = pDtSourceByRef.Columns(strColName)
        Else
            _newCol = New DataColumn() With {
                .ColumnName = strColName,
                .Caption = strCaption
            }
            pDtSourceByRef.Columns.Add(_newCol)
        End If

        Return _newCol
    End Function

    ''' <summary>
    ''' pAction 1 fills only headers whose DATA_CNT is null or 0. Any other value empties DETAIL and
    ''' rebuilds it for every header. In both cases, rows that DataZuorden returns for a header ID
    ''' are added through AddDetailData, and the grid is then refreshed with 0.
    ''' </summary>
    Private Sub PrefillData(ByVal pAction As Integer)

        Dim _tableMaster As DataTable = dsSource.Tables("KOPF")
        If pAction = 1 Then
            'nuvöllig leere Rechnungen werden mit lfs gefüllt.
            Dim _data As IEnumerable(Of DataRow) = _tableMaster.AsEnumerable().
                      Where(Function(r) Not r.Field(Of Integer?)("DATA_CNT").HasValue OrElse r.Field(Of Integer?)("DATA_CNT").Value = 0).
                      ToList()
            For i As Integer = 0 To _data.Count - 1
                Dim pIdsLfs As DataTable = DataZuorden(CInt("0" & _data(i)("ID").ToString))

                For j As Integer = 0 To pIdsLfs.Rows.Count - 1
                    AddDetailData(CInt(_data(i)("ID")), pIdsLfs.Rows(j))
                Next
                pIdsLfs = Nothing
            Next
        Else
            ' Clearing and then accepting changes leaves DETAIL with no rows and no pending change
            ' state before the rows are rebuilt.
            dsSource.Tables("DETAIL").Clear()
            dsSource.Tables("DETAIL").AcceptChanges()
            For i As Integer = 0 To _tableMaster.Rows.Count - 1
                Dim pIdsLfs As DataTable = DataZuorden(CInt("0" & _tableMaster.Rows(i)("ID").ToString))
                For j As Integer = 0 To pIdsLfs.Rows.Count - 1
                    AddDetailData(CInt(_tableMaster.Rows(i)("ID")), pIdsLfs.Rows(j))
                Next
                pIdsLfs = Nothing
            Next
        End If

        ActualizeGridDatasource(0)
    End Sub
    ''' <summary>
    ''' Es wird die helpgrid aufgerufen bei Datenauswahl
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">die funktionim ItemClick handle verknüpft.</param>

    Private Sub bbiAswahlData_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAswahlData.ItemClick
        ShowGridHelpLFS()
    End Sub
    ''' <summary>
    ''' Requires a focused CIM row; without one it shows message FE-GL-01 and returns False. Rows
    ''' picked in the help grid are added as details of that row, and the help grid's result is
    ''' returned.
    ''' </summary>
    Private Function ShowGridHelpLFS() As Boolean
        If gvCIM.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Error, "", "")
            Return False
        End If

        If gvCIM.GetDataRow(gvCIM.FocusedRowHandle) Is Nothing Then Return False
        Dim iIDRowCIM As Integer = CInt("0" & gvCIM.GetDataRow(gvCIM.FocusedRowHandle)("ID").ToString)
        Dim pDT As DataTable = GetHelpDataSource()
        Dim f As New F_GridHelp(True)
        ' Registers OpenLFSForm as the help grid's custom button action, so a detail row can be
        ' opened from inside the selection dialog.
        f.AddCustomButtonClickFunction(AddressOf OpenLFSForm)
        Dim success As Boolean = f.Run(pDT, "CIM_LFS_ABGLEICH")
        If success Then
            ' Each matched ID is removed, so every selected ID adds at most one detail row, and
            ' the outer loop stops once all are used. The inner loop runs backwards so removal
            ' does not skip entries. For example, with "4,9" the row with ID 9 consumes "9", and
            ' then the row with ID 4 empties the list.
            Dim selectedRows As List(Of String) = Split(f.SelectedIds, ",").ToList()
            For i As Integer = 0 To _dataSourceLFS.Rows.Count - 1
                If selectedRows.Count = 0 Then Exit For
                For j As Integer = selectedRows.Count - 1 To 0 Step -1

                    ' Check if the ID matches
                    If CInt(_dataSourceLFS(i)("ID").ToString) = CInt(selectedRows(j)) Then
                        AddDetailData(iIDRowCIM, _dataSourceLFS(i))
                        selectedRows.Remove(selectedRows(j))
                    End If
                Next
            Next
            ' The refresh receives the CIM row's ID here, while PrefillData passes 0.
            ActualizeGridDatasource(iIDRowCIM)
        End If
        ' The help form is disposed whether or not a selection was made.
        f.Dispose()
        Return success
    End Function
    ''' <summary>
    ''' Diese funktion wird für OnClick funktion in helpGrid übergeben. hier LFS Form wird geöffnet.
    ''' </summary>
    ''' <param name="pParentControl"></param>
    ''' <param name="pIdLieferscheinDetail"></param>

    Private Sub OpenLFSForm(pParentControl As Control, pIdLieferscheinDetail As Integer)
        ' Only positive detail IDs are looked up. The header ID comes from LIEFERSCHEIN_DETAIL,
        ' and the form data is reloaded only when the modal delivery-note form returns True.
        If pIdLieferscheinDetail > 0 Then

            Dim idLFSKopf As Integer = 0
            Dim dtLFSKO As DataTable = C_Data.Table("select ID_LIEFERSCHEIN from LIEFERSCHEIN_DETAIL where ID= 0" & pIdLieferscheinDetail)
            If dtLFSKO.Rows.Count > 0 Then idLFSKopf = CInt(dtLFSKO.Rows(0).Item("ID_LIEFERSCHEIN"))
            dtLFSKO = Nothing
            If idLFSKopf > 0 AndAlso C_Module.RunModalForm(idLFSKopf, "LIEFERSCHEIN") Then Me.RefreshData()
        End If
    End Sub

End Class
