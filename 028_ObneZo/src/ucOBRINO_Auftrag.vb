''' <summary>
''' Lists the orders linked to one OBRINO_KOPF record through AUFTRAG_OBRINO_MASSNAHME. Set Id_ObrinoKopf,
''' then call Run, and call Close to keep the grid layout.
''' </summary>
Public Class ucOBRINO_Auftrag
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Backing field for Id_ObrinoKopf. It is 0 until a caller sets the property, and every query
    ''' in this control reads it.
    ''' </summary>
    Private _IdKopf As Int32
    ''' <summary>
    ''' Filled by Run from OBRINO_KOPF.ID_ACL_ORG and used for the ACL filter in AuswahlAuftrag.
    ''' </summary>
    Private Id_AclOrg As Int32
    ''' <summary>
    ''' Filled by Run from OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN. It starts at 0 and keeps its previous
    ''' value when Run finds no OBRINO_KOPF row.
    ''' </summary>
    Private Id_MassnahmeTyp As Int32 = 0

    ''' <summary>
    ''' Only builds the designer controls. No data is loaded until Run is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Hidden keeps the designer from writing Id_ObrinoKopf into InitializeComponent. Set it in code
    ''' before Run, because every query here filters on it.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_ObrinoKopf() As Int32
        Get
            Return _IdKopf
        End Get
        Set(ByVal value As Int32)
            ' Assigning only stores the value and does not reload the grid. Call Run or
            ' RefreshData afterwards to show the orders for the new record.
            _IdKopf = value
        End Set
    End Property

    ''' <summary>
    ''' Caption texts keyed by string. Run fills it, and GetCaptionByName reads it. It is Nothing
    ''' until Run has executed, so SetColumnCaption and AuswahlAuftrag depend on Run having been
    ''' called first.
    ''' </summary>
    Dim colString As Collection

    Public Sub Run()
        ' Every key that GetCaptionByName reads appears in this list. A new caption key must be
        ' added here as well, because indexing a VB Collection with a key it does not hold throws
        ' an ArgumentException.
        colString = WfpLocCore.C_Loc.LoadColString(2, "1556,1557,62,1558,91,2091,2092,60,63,61,721,1559,1560,1564,
                            1561,1562,1563,1565,1566,1567,1568,1569,564,565,340,949,950,328,2280,2281,4483,2282,
                            543,544,545,546,547,553,554,555,556,557,558,559,560,561,562,548,549,550,551,552,791", "")
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Call (New CalneRio.C_FormAction(Me)).InitCustomActionMenu()

        ' Id_ObrinoKopf is appended after a literal 0, e.g. 17 gives "WHERE ID =017", which SQL reads
        ' as 17. An unset Id_ObrinoKopf gives "=00" and matches ID 0.
        Dim DT As DataTable = DorlaVex.C_Data.Table("SELECT OBRINO_KOPF.ID_ACL_ORG , OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN FROM OBRINO_KOPF WHERE ID =0" & Id_ObrinoKopf)
        If DT.Rows.Count > 0 Then
            ' A DBNull column gives "" from ToString, so "0" & "" converts to 0, and 42 becomes
            ' "042", which converts to 42. When no OBRINO_KOPF row is found, both fields keep their
            ' previous values.
            Id_AclOrg = "0" & DT.Rows(0)("ID_ACL_ORG").ToString
            Id_MassnahmeTyp = "0" & DT.Rows(0)("ID_T_OBRINO_MASSNAHMEN").ToString
        End If
        DT = Nothing
        ' The steps after the header lookup run in a fixed order. RefreshData creates the grid
        ' columns from the query result, so SetColumnCaption and the layout load must come after
        ' it.
        ValueData()
        RefreshData(0)
        EnableButtons(True)
        SetColumnCaption()
        ' The saved layout is applied once the columns exist. When LoadUctDX returns False, the
        ' columns are sized to their content instead.
        If Not LanviVo.C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcAuftrag}) Then gvAuftrag.BestFitColumns()


    End Sub
    ''' <summary>
    ''' Reloads all links for Id_ObrinoKopf into the grid. If selID_Auftrag is not 0, the row whose
    ''' ID_AUFTRAG_KOPF matches it is focused afterwards. Callers pass 0 when nothing needs
    ''' refocusing, and pass a new order id after linking it.
    ''' </summary>
    Public Sub RefreshData(ByVal selID_Auftrag As Integer)

        ' Removes focus from the current row before the data source is replaced, so the old
        ' focused handle does not carry over to the new rows.
        gvAuftrag.FocusInvalidRow()
        ' The query returns one row per AUFTRAG_OBRINO_MASSNAHME link. ID is the link id, which
        ' Delete removes, and ID_AUFTRAG_KOPF is the order id, which StartEdit opens. The inner
        ' join drops links whose order row does not exist. The left joins keep orders that lack
        ' lookups and show NULL there. GEO.STY and GEO.STX are the spatial Y and X values, aliased
        ' as LATITUDE and LONGITUDE. Unlike Run, {0} is formatted without a leading zero, so an
        ' unset id queries OBRINO_KOPF.ID=0.
        Dim sSQL As String = String.Format("SELECT AUFTRAG_OBRINO_MASSNAHME.ID, AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF
                ,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME
                ,AUFTRAG_KOPF.DATUM, AUFTRAG_KOPF.DATUM_ANDERUNG
                ,ADR_AUFTRAGGEBER.NUMMER AS ADR_AUFTRAGGEBERNUMMER,ADR_AUFTRAGGEBER.KURZBEZEICHNUNG AS ADR_AUFTRAGGEBERKURZBEZEICHNUNG
                ,ADR_ANSPRECH.NUMMER AS ADR_ANSPRECHNUMMER,ADR_ANSPRECH.KURZBEZEICHNUNG AS ADR_ANSPRECHKURZBEZEICHNUNG
                ,ADR_RECHNUNG.NUMMER AS ADR_RECHNUNGNUMMER,ADR_RECHNUNG.KURZBEZEICHNUNG AS ADR_RECHNUNGKURZBEZEICHNUNG
                ,ADR_INTER_ZUSTAND.NUMMER AS ADR_INTER_ZUSTANDNUMMER,ADR_INTER_ZUSTAND.KURZBEZEICHNUNG AS ADR_INTER_ZUSTANDKURZBEZEICHNUNG ,AUFTRAG_KOPF.RECH_SEND_ANSPP
                ,ACL.KURZ AS ACL_KURZ, ACL.LANG AS ACL_LANG
                ,AUFTRAG_KOPF.BESCHREIBUNG,AUFTRAG_KOPF.DATUM_ABSCHLIESEN
                ,AUFTRAG_KOPF.DATUM_VON, 	AUFTRAG_KOPF.DATUM_BIS 
                ,AUFTRAG_KOPF.INTERTN_NOTIZ,AUFTRAG_KOPF.DATUM_1_BEARBEITUNG,AUFTRAG_KOPF.DATUM_1_KONTAKT,AUFTRAG_KOPF.DATUM_1_BESICHTIGUNG,AUFTRAG_KOPF.AUFTRAGSORT
                ,MASCHINENBUCH.NUMMER AS MASCHINENBUCHNUMMER,MASCHINENBUCH.NAME AS MASCHINENBUCHNAME
                , GEO_POSITION.GEO.STY As LATITUDE, GEO_POSITION.GEO.STX As LONGITUDE
                ,T_NA.KURZ AS T_NA_KURZ,T_NA.LANG AS T_NA_LANG
                ,T_KALAMITAET.KURZ AS T_KALAMITAET_KURZ,T_KALAMITAET.LANG AS T_KALAMITAET_LANG                
                ,T_GEMARKUNG.GEM_KURZ GEMARKUNG_KURZ,  T_GEMARKUNG.GEM_LANG AS GEMARKUNG_LANG
                ,T_RELTABLE1.KURZ AS T_RELTABLE1_KURZ, T_RELTABLE1.LANG AS T_RELTABLE1_LANG
                ,T_RELTABLE2.KURZ AS T_RELTABLE2_KURZ, T_RELTABLE2.LANG AS T_RELTABLE2_LANG
                ,T_RELTABLE3.KURZ AS T_RELTABLE3_KURZ, T_RELTABLE3.LANG AS T_RELTABLE3_LANG
                ,T_RELTABLE4.KURZ AS T_RELTABLE4_KURZ, T_RELTABLE4.LANG AS T_RELTABLE4_LANG
                ,T_RELTABLE5.KURZ AS T_RELTABLE5_KURZ, T_RELTABLE5.LANG AS T_RELTABLE5_LANG
                ,AUFTRAG_KOPF_FREE.FREIDATUM1 , AUFTRAG_KOPF_FREE.FREIDATUM2 , AUFTRAG_KOPF_FREE.FREIDATUM3  
                ,AUFTRAG_KOPF_FREE.FREIDATUM4 , AUFTRAG_KOPF_FREE.FREIDATUM5 , AUFTRAG_KOPF_FREE.FREITEXT1 
                ,AUFTRAG_KOPF_FREE.FREITEXT2 , AUFTRAG_KOPF_FREE.FREITEXT3 , AUFTRAG_KOPF_FREE.FREITEXT4 
                ,AUFTRAG_KOPF_FREE.FREITEXT5 , AUFTRAG_KOPF_FREE.FREINUM1 , AUFTRAG_KOPF_FREE.FREINUM2 
                ,AUFTRAG_KOPF_FREE.FREINUM3 , AUFTRAG_KOPF_FREE.FREINUM4 , AUFTRAG_KOPF_FREE.FREINUM5 	
                ,T_AUFTRAG_PRIORITAT.NUMMER AS T_AUFTRAG_PRIORITAT_NUMMER,T_AUFTRAG_PRIORITAT.LANG AS T_AUFTRAG_PRIORITAT_LANG
                ,T_AUFTRAG_STATUS.NUMMER AS T_AUFTRAG_STATUS_NUMMER,T_AUFTRAG_STATUS.LANG AS T_AUFTRAG_STATUS_LANG
                ,T_AUFTRAGSART.KURZ T_AUFTRAGSARTKURZ,T_AUFTRAGSART.LANG T_AUFTRAGSARTLANG
                ,AUFTRAG_KOPF.ERLEDIGUNG_PROZENT
                ,AUFTRAG_KOPF.ZEITERFASSUNG
                ,USERS.KURZ USERS_KURZ
                ,USERS_ANDER.KURZ USERS_ANDER_KURZ
                FROM AUFTRAG_OBRINO_MASSNAHME
                INNER JOIN OBRINO_KOPF ON OBRINO_KOPF.ID= AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF
                INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID= AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF
                LEFT JOIN ADR ADR_AUFTRAGGEBER On ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER 
                LEFT JOIN ADR ADR_ANSPRECH On ADR_ANSPRECH.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH 
                LEFT JOIN ADR ADR_RECHNUNG  On ADR_RECHNUNG.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG 
                LEFT JOIN ADR ADR_INTER_ZUSTAND On ADR_INTER_ZUSTAND.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND 
                LEFT JOIN MASCHINENBUCH On MASCHINENBUCH.ID = AUFTRAG_KOPF.ID_MASCHINENBUCH
                LEFT JOIN GEO_POSITION On GEO_POSITION.ID = AUFTRAG_KOPF.ID_GEO_POSITION 
                LEFT JOIN ACL ON ACL.ID = AUFTRAG_KOPF.ID_ACL_ORG
                LEFT JOIN AUFTRAG_KOPF_FREE on AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF= AUFTRAG_KOPF.ID
                LEFT JOIN T_NA ON T_NA.ID = AUFTRAG_KOPF.ID_T_NA
                LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID = AUFTRAG_KOPF.ID_T_KALAMITAET                
                LEFT JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG
                LEFT JOIN T_AUFTRAG_PRIORITAT ON T_AUFTRAG_PRIORITAT.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT
                LEFT JOIN T_AUFTRAG_STATUS ON T_AUFTRAG_STATUS.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS
                LEFT JOIN T_AUFTRAGSART ON T_AUFTRAGSART.ID = AUFTRAG_KOPF.ID_T_AUFTRAGSART	
                LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1
                LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2
                LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3
                LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4
                LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5
                LEFT JOIN USERS ON USERS.ID = AUFTRAG_KOPF.ID_USERS
                LEFT JOIN USERS USERS_ANDER ON USERS_ANDER.ID = AUFTRAG_KOPF.ID_USERS_ANDERUNG
                WHERE OBRINO_KOPF.ID={0}
                ORDER BY AUFTRAG_KOPF.NUMMER ", Id_ObrinoKopf)

        gcAuftrag.DataSource = DorlaVex.C_Data.Table(sSQL)
        ' Drops any grouping the user applied. Grouped views use negative handles for group rows,
        ' and Delete and StartEdit reject negative handles.
        gvAuftrag.ClearGrouping()
        ' Makes the grid build its view and columns from the new DataTable immediately.
        ' Columns("ID_AUFTRAG_KOPF") below and SetColumnCaption therefore find the columns without
        ' waiting for the control to paint.
        gcAuftrag.ForceInitialize()
        gvAuftrag.OptionsSelection.EnableAppearanceFocusedCell = False
        gvAuftrag.Focus()

        ' r starts at 0, so the search below begins at row handle 0, the first data row.
        Dim r As Int32
        If selID_Auftrag <> 0 Then
            ' The search matches the displayed text of ID_AUFTRAG_KOPF. For example,
            ' RefreshData(17) compares the text "17" against that column from row 0 onward.
            r = gvAuftrag.LocateByDisplayText(r, gvAuftrag.Columns("ID_AUFTRAG_KOPF"), selID_Auftrag)
            ' LocateByDisplayText returns Int32.MinValue, the grid's invalid row handle, when
            ' nothing matches. In that case focus is left unchanged.
            If r <> Int32.MinValue Then
                gvAuftrag.FocusedRowHandle = r
            End If
        End If

    End Sub

    Private Sub ValueData()
    End Sub

    ''' <summary>
    ''' Counterpart to the LoadUctDX call in Run. It stores the current layout of gcAuftrag so the
    ''' next Run can restore it.
    ''' </summary>
    Public Sub Close()
        LanviVo.C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcAuftrag})
    End Sub

    Public Sub EnableButtons(ByVal pValue As Boolean)
    End Sub
    ''' <summary>
    ''' Removes only the link row in AUFTRAG_OBRINO_MASSNAHME; the order itself stays. Returns False
    ''' when no row is focused or the user does not confirm.
    ''' </summary>
    Public Function Delete() As Boolean
        ' A negative handle means no data row is focused, either because the grid is empty or
        ' because focus is on a group row. No link id can be read then.
        If gvAuftrag.FocusedRowHandle < 0 Then
            Call LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.eStop, "", "")
            Delete = False
        Else
            ' The link id comes from the ID column, not the order id. The "0" & prefix turns a
            ' DBNull (an empty string) into 0 and turns 42 into "042", which converts to 42.
            Dim ID_AuftragObrinoMassnahme As Int32 = "0" & gvAuftrag.GetDataRow(gvAuftrag.FocusedRowHandle)("ID").ToString
            ' The add-on is called before the confirmation, so it runs even when the user
            ' declines. Its Boolean result does not affect whether the delete happens.
            ExecuteCustomAddon("DELETE")
            If LanviVo.C_MssgBox.Meldung("SI-MP-04", LanviVo.ucMssgBoxTyp.eYesNo, "", "") <> MsgBoxResult.Yes Then
                Delete = False
            Else
                ' The leading literal 0 works like the one in Run. For example, id 42 gives
                ' "ID=042".
                DorlaVex.C_Data.ExecuteSQL("DELETE FROM AUFTRAG_OBRINO_MASSNAHME WHERE ID=0" & ID_AuftragObrinoMassnahme)
                ' Reloads with 0, so no row is refocused after the deletion.
                RefreshData(0)
                Delete = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Forwards an action name to the custom add-on. In this class it is called only from Delete,
    ''' with "DELETE".
    ''' </summary>
    Private Function ExecuteCustomAddon(ByVal pAction As String) As Boolean
        ExecuteCustomAddon = True
        ' Passes the link table name, Id_ObrinoKopf and the grid to the add-on for form
        ' F_OBRINO_Massnahme. Its result becomes the function result.
        Dim vParams As CalneRio.FormActionParameter = CalneRio.FormActionParameter.FillParamters("AUFTRAG_OBRINO_MASSNAHME", Id_ObrinoKopf, gvAuftrag)
        ExecuteCustomAddon = (New CalneRio.C_FormAction(Me)).ExecuteCustomAddOn("F_OBRINO_Massnahme", pAction, vParams)
    End Function

    ''' <summary>
    ''' Opens F_Auftrag either for a new order, when bolIsNew is True, or for the focused row's
    ''' order. Only a new order is linked to Id_ObrinoKopf. Returns the dialog's result.
    ''' </summary>
    Public Function StartEdit(bolIsNew As Boolean) As Boolean
        ' Stays 0 for a new order. The linking step below only runs if idAuftrag is not 0 after
        ' RunModal returns.
        Dim idAuftrag As Int32

        If bolIsNew Then
            ' The rights check on the "AUFTRAGE" node applies only to creating an order. Editing
            ' an existing order is not checked here.
            If LanviVo.C_Rights.IsNodeReadOnly("AUFTRAGE") Then
                LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.eStop, "", "")
                Return False
            End If
        Else
            If gvAuftrag.FocusedRowHandle < 0 Then
                Call LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.eStop, "", "")
                Return False
            End If
            ' Reads ID_AUFTRAG_KOPF, the order id, and uses the same "0" & conversion as Delete,
            ' so an empty value yields 0.
            idAuftrag = "0" & gvAuftrag.GetDataRow(gvAuftrag.FocusedRowHandle)("ID_AUFTRAG_KOPF").ToString
        End If

        Dim F As New F_Auftrag

        ' The form is disposed right after this call. Only the Boolean result and idAuftrag are
        ' used after that point.
        Dim IsOk As Boolean = F.RunModal(idAuftrag)
        F.Dispose()

        If (IsOk) Then
            ' For a new order, idAuftrag was 0 when passed in. The link and refresh therefore run
            ' only if RunModal changed it to the new order's id. An edited existing order is
            ' neither relinked nor reloaded here, so the grid keeps its previous data.
            If idAuftrag <> 0 Then
                If bolIsNew Then
                    AddAuftragToObrino(idAuftrag)
                    RefreshData(idAuftrag)
                End If
            End If
        End If
        Return IsOk
    End Function

    ''' <summary>
    ''' Shows unlinked, open orders in a multi-select picker and links the chosen ones to
    ''' Id_ObrinoKopf. Returns True when the picker confirmed a selection. Uses Id_AclOrg and
    ''' colString, so Run must have been called first.
    ''' </summary>
    Public Function AuswahlAuftrag() As Boolean
        ' Offers only orders that are not yet linked to this measure and not closed; {1} adds the
        ' ACL filter for Id_AclOrg. The Id_ObrinoKopf test sits in the join condition, so orders
        ' linked only to other measures stay in the list.
        Dim sSQL As String = String.Format("SELECT AUFTRAG_KOPF.ID
                ,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME , AUFTRAG_KOPF.DATUM_VON, 	AUFTRAG_KOPF.DATUM_BIS         
                ,ADR_AUFTRAGGEBER.KURZBEZEICHNUNG AS ADR_AUFTRAGGEBERKURZBEZEICHNUNG
                ,ADR_ANSPRECH.KURZBEZEICHNUNG AS ADR_ANSPRECHKURZBEZEICHNUNG
                ,ADR_RECHNUNG.KURZBEZEICHNUNG AS ADR_RECHNUNGKURZBEZEICHNUNG
                ,ACL.LANG AS ACL_LANG
                FROM AUFTRAG_KOPF
                LEFT JOIN  AUFTRAG_OBRINO_MASSNAHME F ON F.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID AND F.ID_OBRINO_KOPF={0}
                LEFT JOIN ADR ADR_AUFTRAGGEBER On ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER 
                LEFT JOIN ADR ADR_ANSPRECH On ADR_ANSPRECH.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH 
                LEFT JOIN ADR ADR_RECHNUNG  On ADR_RECHNUNG.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG 
                LEFT JOIN ADR ADR_INTER_ZUSTAND On ADR_INTER_ZUSTAND.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND 
                LEFT JOIN MASCHINENBUCH On MASCHINENBUCH.ID = AUFTRAG_KOPF.ID_MASCHINENBUCH
                LEFT JOIN GEO_POSITION On GEO_POSITION.ID = AUFTRAG_KOPF.ID_GEO_POSITION 
                LEFT JOIN ACL ON ACL.ID = AUFTRAG_KOPF.ID_ACL_ORG
                LEFT JOIN AUFTRAG_KOPF_FREE on AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF= AUFTRAG_KOPF.ID
                LEFT JOIN T_NA ON T_NA.ID = AUFTRAG_KOPF.ID_T_NA
                LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID = AUFTRAG_KOPF.ID_T_KALAMITAET
                LEFT JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG
                LEFT JOIN T_AUFTRAG_PRIORITAT ON T_AUFTRAG_PRIORITAT.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT
                LEFT JOIN T_AUFTRAG_STATUS ON T_AUFTRAG_STATUS.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS
                LEFT JOIN T_AUFTRAGSART ON T_AUFTRAGSART.ID = AUFTRAG_KOPF.ID_T_AUFTRAGSART	
                LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1
                LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2
                LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3
                LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4
                LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5
                LEFT JOIN USERS ON USERS.ID = AUFTRAG_KOPF.ID_USERS
                LEFT JOIN USERS USERS_ANDER ON USERS_ANDER.ID = AUFTRAG_KOPF.ID_USERS_ANDERUNG
                WHERE F.ID IS NULL AND AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL {1}
                ORDER BY AUFTRAG_KOPF.NUMMER ", Id_ObrinoKopf, WfpNGgen.C_Selection.ACL("AUFTRAG_KOPF", Id_AclOrg))

        Dim dt As DataTable = DorlaVex.C_Data.Table(sSQL)

        ' Puts localized captions on the DataTable columns for the picker. Names with no case in
        ' GetCaptionByName, such as ID and ADR_ANSPRECHKURZBEZEICHNUNG in this query, keep their
        ' field name as the caption.
        For ind As Integer = 0 To dt.Columns.Count - 1
            dt.Columns(ind).Caption = GetCaptionByName(dt.Columns(ind).ColumnName)
        Next

        Dim SelectedIDs As String = ""
        Dim F As New CalneRio.F_GridHelp(True) 'multiselektion
        ' Uses the same "0" & prefix as elsewhere. For example, SelectedIds "12,15" becomes
        ' "012,15". Once Run returns True, SelectedIDs is at least "0", so the add step runs and
        ' the function returns True even if SelectedIds was empty.
        If F.Run(dt, "OBRINO_AUFTRAG") Then SelectedIDs = "0" & F.SelectedIds
        F.Dispose()

        If SelectedIDs <> "" Then AddAuftragToObrino(SelectedIDs)

        ' The grid is reloaded whether or not anything was chosen.
        RefreshData(0)
        Return SelectedIDs <> ""
    End Function

    ''' <summary>
    ''' Links each id in the list to this measure. The left join skips ids that already have a link
    ''' for Id_ObrinoKopf, so repeating a call adds nothing. Only links that exist before the statement
    ''' are checked, so an id that occurs twice in one list is inserted once per occurrence.
    ''' </summary>
    Private Sub AddAuftragToObrino(IDs_Auftrag As String)
        ' All ids are embedded as one quoted string for dbo.Split. Doubling each ' keeps a quote
        ' inside the list from ending that literal. StartEdit passes a single Int32, which
        ' converts implicitly, so 42 becomes "42". Id_ObrinoKopf fills both the inserted column
        ' ({0}) and the duplicate check ({2}).
        DorlaVex.C_Data.ExecuteSQL(String.Format("INSERT INTO AUFTRAG_OBRINO_MASSNAHME  (ID_OBRINO_KOPF,ID_AUFTRAG_KOPF )
                    SELECT {0}, M.ID 
                    FROM ( SELECT ID FROM dbo.Split('{1}') )  M
                    LEFT JOIN  AUFTRAG_OBRINO_MASSNAHME F ON F.ID_AUFTRAG_KOPF = M.ID AND F.ID_OBRINO_KOPF={2}
                    WHERE F.ID IS NULL", Id_ObrinoKopf, Replace(IDs_Auftrag, "'", "''"), Id_ObrinoKopf))
    End Sub

    ''' <summary>
    ''' Sets captions and visibility for the columns that RefreshData created. The eight fields in
    ''' the first case stay visible with captions. All other columns are hidden, but the fields
    ''' named in the inner cases still get captions.
    ''' </summary>
    Private Sub SetColumnCaption()
        With gvAuftrag
            For ind As Integer = 0 To CInt(.Columns().Count) - 1
                Select Case .Columns(ind).FieldName
                    Case "NUMMER", "NAME", "DATUM",
                         "ADR_AUFTRAGGEBERKURZBEZEICHNUNG", "ACL_LANG",
                         "DATUM_VON", "DATUM_BIS", "USERS_KURZ"
                        .Columns(ind).Caption = GetCaptionByName(.Columns(ind).FieldName)
                    Case Else

                        ' Columns hidden here can still be reached by the user through the
                        ' customization form, unless the inner Case Else below also removes them
                        ' from it.
                        .Columns(ind).Visible = False

                        Select Case .Columns(ind).FieldName
                            Case "DATUM_ANDERUNG", "USERS_ANDER_KURZ",
                                "ADR_AUFTRAGGEBERNUMMER", "ADR_ANSPRECHNUMMER", "ADR_ANSPRECHKURZBEZEICHNUNG", "ADR_RECHNUNGNUMMER",
                                "ADR_RECHNUNGKURZBEZEICHNUNG", "ADR_INTER_ZUSTANDNUMMER", "ADR_INTER_ZUSTANDKURZBEZEICHNUNG", "ACL_KURZ",
                                "RECH_SEND_ANSPP", "BESCHREIBUNG", "DATUM_ABSCHLIESEN", "INTERTN_NOTIZ",
                                "DATUM_1_BEARBEITUNG", "DATUM_1_KONTAKT", "DATUM_1_BESICHTIGUNG", "AUFTRAGSORT",
                                "MASCHINENBUCHNUMMER", "MASCHINENBUCHNAME", "LATITUDE", "LONGITUDE",
                                "T_NA_KURZ", "T_KALAMITAET_KURZ", "WO_KURZ", "GEMARKUNG_KURZ",
                                "T_AUFTRAG_PRIORITAT_NUMMER", "T_AUFTRAG_STATUS_NUMMER",
                                "T_AUFTRAGSARTKURZ", "ERLEDIGUNG_PROZENT"
                                .Columns(ind).Caption = GetCaptionByName(.Columns(ind).FieldName)
                            Case "T_RELTABLE1_KURZ", "T_RELTABLE2_KURZ", "T_RELTABLE3_KURZ", "T_RELTABLE4_KURZ", "T_RELTABLE5_KURZ",
                                 "FREITEXT1", "FREITEXT2", "FREITEXT3", "FREITEXT4", "FREITEXT5",
                                "FREIDATUM1", "FREIDATUM2", "FREIDATUM3", "FREIDATUM4", "FREIDATUM5",
                                 "FREINUM1", "FREINUM2", "FREINUM3", "FREINUM4", "FREINUM5"
                                .Columns(ind).Caption = GetCaptionByName(.Columns(ind).FieldName)
                            Case Else
                                ' Fields not named in either list are hidden and also kept out of
                                ' the customization form, so the user cannot show them. Examples
                                ' are ID, ID_AUFTRAG_KOPF and the _LANG lookup columns such as
                                ' T_NA_LANG.
                                .Columns(ind).OptionsColumn.ShowInCustomizationForm = False
                        End Select
                End Select
            Next
        End With

    End Sub


    ''' <summary>
    ''' Maps a field name to its text in colString. Number columns join two texts with a space. For
    ''' example, ADR_AUFTRAGGEBERNUMMER yields the 1558 text, a space, then the 721 text. Any
    ''' unlisted name is returned unchanged.
    ''' </summary>
    Private Function GetCaptionByName(fieldName As String) As String
        Select Case fieldName
            Case "NUMMER"
                Return colString("1556")
            Case "NAME"
                Return colString("1557")
            Case "LANG"
                Return colString("1557")
            Case "DATUM"
                Return colString("62")
            Case "ADR_AUFTRAGGEBERKURZBEZEICHNUNG"
                Return colString("1558")
            Case "ACL_LANG"
                Return colString("91")
            Case "DATUM_VON"
                Return colString("2091")
            Case "DATUM_BIS"
                Return colString("2092")
            Case "USERS_KURZ"
                Return colString("60")
            Case "DATUM_ANDERUNG"
                Return colString("63")
            Case "USERS_ANDER_KURZ"
                Return colString("61")

            Case "ADR_AUFTRAGGEBERNUMMER"
                Return colString("1558") & " " & colString("721")
            Case "ADR_ANSPRECHNUMMER"
                Return colString("1559") & " " & colString("721")
            Case "ADR_ANSPRECHKURZBEZEICHNUNG"
                Return colString("1559")
            Case "ADR_RECHNUNGNUMMER"
                Return colString("1560") & " " & colString("721")
            Case "ADR_RECHNUNGKURZBEZEICHNUNG"
                Return colString("1560")
            Case "ADR_INTER_ZUSTANDNUMMER"
                Return colString("1564") & " " & colString("721")
            Case "ADR_INTER_ZUSTANDKURZBEZEICHNUNG"
                Return colString("1564")

            Case "ACL_KURZ"
                ' ACL_KURZ adds the literal " Kurz" after the text used for ACL_LANG, so the two
                ' ACL columns get distinct captions.
                Return colString("91") & " Kurz"
            Case "RECH_SEND_ANSPP"
                Return colString("1561")
            Case "BESCHREIBUNG"
                Return colString("1562")
            Case "DATUM_ABSCHLIESEN"
                Return colString("791")
            Case "INTERTN_NOTIZ"
                Return colString("1563")
            Case "DATUM_1_BEARBEITUNG"
                Return colString("1565")
            Case "DATUM_1_KONTAKT"
                Return colString("1566")
            Case "DATUM_1_BESICHTIGUNG"
                Return colString("1567")
            Case "AUFTRAGSORT"
                Return colString("1568")
            Case "MASCHINENBUCHNUMMER"
                Return colString("1569") & " " & colString("721")
            Case "MASCHINENBUCHNAME"
                Return colString("1569")
            Case "LATITUDE"
                Return colString("564")
            Case "LONGITUDE"
                Return colString("565")

            Case "T_NA_KURZ"
                Return colString("340")
            Case "T_KALAMITAET_KURZ"
                Return colString("949")
            Case "WO_KURZ"
                Return colString("950")
            Case "GEMARKUNG_KURZ"
                Return colString("328")
            Case "T_AUFTRAG_PRIORITAT_NUMMER"
                Return colString("2280")
            Case "T_AUFTRAG_STATUS_NUMMER"
                Return colString("2281")
            Case "T_AUFTRAGSARTKURZ"
                Return colString("4483")
            Case "ERLEDIGUNG_PROZENT"
                Return colString("2282")

            Case "T_RELTABLE1_KURZ"
                Return colString("543")
            Case "T_RELTABLE2_KURZ"
                Return colString("544")
            Case "T_RELTABLE3_KURZ"
                Return colString("545")
            Case "T_RELTABLE4_KURZ"
                Return colString("546")
            Case "T_RELTABLE5_KURZ"
                Return colString("547")
            Case "FREITEXT1"
                Return colString("553")
            Case "FREITEXT2"
                Return colString("554")
            Case "FREITEXT3"
                Return colString("555")
            Case "FREITEXT4"
                Return colString("556")
            Case "FREITEXT5"
                Return colString("557")
            Case "FREIDATUM1"
                Return colString("548")
            Case "FREIDATUM2"
                Return colString("549")
            Case "FREIDATUM3"
                Return colString("550")
            Case "FREIDATUM4"
                Return colString("551")
            Case "FREIDATUM5"
                Return colString("552")
            Case "FREINUM1"
                Return colString("558")
            Case "FREINUM2"
                Return colString("559")
            Case "FREINUM3"
                Return colString("560")
            Case "FREINUM4"
                Return colString("561")
            Case "FREINUM5"
                Return colString("562")


            ' Unlisted fields keep their column name as the caption. For example, "ID" stays "ID"
            ' in the picker from AuswahlAuftrag.
            Case Else
                Return fieldName
        End Select
    End Function

End Class
