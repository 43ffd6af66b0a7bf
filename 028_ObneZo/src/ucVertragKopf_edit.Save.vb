' Saves and edits the header of a contract (VERTRAG_KOPF) from a tabbed user control. The save
' handler either writes the header tab's fields to the header row and its side tables (free
' fields, origin nations, geo position, document print flags, NUTS links), or hands the header id
' to the three rail sub-controls and lets them save. IdVertragKopf is shared state: 0 means not
' yet stored, and the insert procedure sets it before any update runs. ucnNettoTage.Tag carries
' the chosen T_NETTOTAGE id and drives whether the discount fields are locked. All checks and the
' delivery-date confirmation come before the first write, so an early exit leaves the database
' unchanged.
Option Strict Off
Option Explicit On

Imports LanviVo.C_Layout
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports LanreTo
Imports CalneRio
Imports ValvaLia
Imports MidetorLocCore

Partial Public Class ucVertragKopf_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Saves only the selected tab's data. After either branch it re-enables the buttons and runs
    ''' the "SAVE" custom addon.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick


        If Me.xtcMain.SelectedTabPage.Name = Me.xtpKopf.Name Then

            ' Required-field check over the form. A failure stops the save before anything is
            ' written.
            If Not RequiredCheckDX("", Me.gcForm) Then
                Exit Sub
            End If

            ' An empty rate is allowed, but an entered rate must not be zero. For example, "0"
            ' shows message FE-GL-49 with the field caption and puts focus back on the rate.
            If Me.ucnKurs.Value <> "" Then
                If CType(Me.ucnKurs.Value, Double) = 0 Then
                    C_MssgBox.Meldung("FE-GL-49{" & Me.ucnKurs.ValueCaption & "}", ucMssgBoxTyp.Information, "", "")
                    Me.ucnKurs.Focus()
                    Exit Sub
                End If
            End If

            ' The number check also receives the current id. If it fails, focus goes to the number
            ' field and nothing is saved.
            If Not c_vertrag.UniqueVertNummer(Me.uctNummer.Value, Me.IdVertragKopf) Then
                Me.uctNummer.Focus()
                Exit Sub
            End If


            ' Reads the stored delivery dates and the number of plan rows for this contract. The
            ' LEFT JOIN still returns the header when there are no plans, with CNT 0. A new
            ' contract (id 0) returns no rows, so the block is skipped.
            Dim datatab As DataTable = C_Data.Table("SELECT DATUM_LIEFER_VON,DATUM_LIEFER_BIS,COUNT (VERTRAG_PLAN.ID) AS CNT FROM VERTRAG_KOPF LEFT JOIN VERTRAG_PLAN ON  VERTRAG_PLAN.ID_VERTRAG_MENGEN   IN (SELECT ID FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & Me.IdVertragKopf & ")  WHERE VERTRAG_KOPF.ID = " & Me.IdVertragKopf & " GROUP BY DATUM_LIEFER_VON,DATUM_LIEFER_BIS ")

            If datatab.Rows.Count <> 0 Then
                ' Only matters when both stored dates are set and plans already exist.
                If (datatab.Rows(0)("DATUM_LIEFER_VON").ToString <> "" And datatab.Rows(0)("DATUM_LIEFER_BIS").ToString <> "") And (datatab.Rows(0)("CNT") > 0) Then
                    ' A change to either delivery date needs confirmation, because saving it
                    ' discards the existing plans.
                    If (datatab.Rows(0)("DATUM_LIEFER_VON") <> Me.ucdDatumLieferVon.ValueDate) Or (datatab.Rows(0)("DATUM_LIEFER_BIS") <> Me.ucdDatumLieferBis.ValueDate) Then
                        Dim res As MsgBoxResult = C_MssgBox.Meldung("FE-VT-04", ucMssgBoxTyp.ConfirmationYesNo, "", "")
                        If res = MsgBoxResult.Yes Then
                            ' Plan quantities are deleted first because they point to the plan
                            ' rows through ID_VERTRAG_PLAN; the plans are deleted next.
                            C_Data.ExecuteSQL("DELETE FROM VERTRAG_PLAN_MENGE WHERE ID_VERTRAG_PLAN IN (SELECT ID FROM VERTRAG_PLAN WHERE ID_VERTRAG_MENGEN IN (SELECT ID FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & Me.IdVertragKopf & "))")
                            C_Data.ExecuteSQL("DELETE FROM VERTRAG_PLAN WHERE ID_VERTRAG_MENGEN IN (SELECT ID FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & Me.IdVertragKopf & ")")
                        Else
                            ' If the user declines, focus moves to Cancel and the save is
                            ' abandoned with no changes.
                            C_Focus.SetFocus(Me, Me.bbiAbbrechen)
                            Exit Sub
                        End If
                    End If
                End If
            End If


            ' A new contract is created through the stored procedure, which returns the new id in
            ' the first cell. Every later statement in this handler updates rows by that id.
            If Me.IdVertragKopf = 0 Then
                ' VB bounds are inclusive, so par(4) holds five parameters, 0 to 4.
                Dim par(4) As SqlParameter
                par(0) = C_Data.ParBindInt32("pIdAcl", ID_ACL)
                par(1) = C_Data.ParBindInt32("pIdUsers", ID_User)
                par(2) = C_Data.ParBindInt32("pIdUsersAnderung", ID_User)
                par(3) = C_Data.ParBindNVarCh("pNummer", 50, Me.uctNummer.Value)
                par(4) = C_Data.ParBindNVarCh("pTypKatAdr", 10, Me.TypKatAdr)
                Me.IdVertragKopf = CType(C_Data.Table("midetor_VERTRAG_KOPF_INS", par).Rows(0).Item(0), Integer)

            End If

            ' Writes each column/value pair into the VERTRAG_KOPF row with ID = IdVertragKopf.
            ' Values can be controls or plain values such as ID_User or the text "GETDATE()".
            ' ID_T_NETTOTAGE is DBNull when no payment-terms record is linked; otherwise the Tag
            ' is prefixed with "0" and converted, so "17" becomes "017" and then 17.
            ExecuteFormatSQL("VERTRAG_KOPF", "ID", Me.IdVertragKopf,
                           {{"NUMMER", Me.uctNummer},
                           {"VERTRAG_NR_EXTERN", Me.uctVertragNrExt},
                           {"ID_USERS_ANDERUNG", ID_User},
                           {"DATUM_ANDERUNG", "GETDATE()"},
                           {"ID_ACL_ORG", Me.uchACLorg},
                           {"ID_T_RECHNUNGSART", Me.uchRechnungsart},
                           {"DATUM_VERTRAG", Me.ucdVertragsdatum},
                           {"NETTOTAGE", Me.ucnNettoTage},
                           {"DATUM_LIEFER_VON", Me.ucdDatumLieferVon},
                           {"DATUM_LIEFER_BIS", Me.ucdDatumLieferBis},
                           {"ID_T_NETTOTAGE", IIf(Me.ucnNettoTage.Tag = "", DBNull.Value, CType("0" & Me.ucnNettoTage.Tag, Integer))},
                           {"SKONTOTAGE1", Me.ucnSkontoTage1},
                           {"SKONTOTAGE2", Me.ucnSkontoTage2},
                           {"SKONTO1", Me.ucnSkonto1},
                           {"SKONTO2", Me.ucnSkonto2},
                           {"ID_T_LIEFERART", Me.uchLieferart},
                           {"ID_T_HABART", Me.uchHabart},
                           {"ID_T_WAEHRUNG", Me.uchWahrung},
                           {"KURS", Me.ucnKurs},
                           {"ID_ADR_ANSPP_KU", Me.uchAdrAnsprechKU},
                           {"ID_ADR_ANSPP_WB", Me.uchAdrAnsprechWB},
                           {"ID_T_ERFUELLUNGSORT_TYP", Me.uchErfullungsort},
                           {"ID_ADR_ES", Me.uchAdressES},
                           {"ID_ADR_LAGERPLATZ_ES", Me.uchLagerplatzES},
                           {"PLZ_ES", Me.uctPLZES},
                           {"ORT_ES", Me.uctORTES},
                           {"ID_T_NATIONEN_ES", Me.uchNationenES},
                           {"ID_T_BUNDESLAND_ES", Me.uchBundeslandES},
                           {"LANGUAGE", Me.uchLanguage.Value},
                           {"RAHMENVERTRAG", Me.uctRahmenvertrag},
                           {"ID_T_ME_TRANSPORT", Me.uchEinheitTransport},
                           {"ID_T_TRANSPORTMITTEL", Me.uchTransportmittel},
                           {"ID_HOLZLAGER", Me.uchLager},
                           {"ID_AUFTRAG_KOPF", Me.uchAuftrag},
                           {"BEMERKUNG_INTERN", Me.ucrBemerkungIntern},
                           {"BEMERKUNG_EXTERN", Me.ucrBemerkungExtern},
                           {"ID_ADR_FISKALVERTRETUNG", Me.uchFiskalvertretung}})

            ' The origin-country Tag holds comma-separated nation ids. An empty Tag removes every
            ' link for this contract.
            If Me.uctHerkunftsland.Tag = "" Then
                C_Data.ExecuteSQL("DELETE FROM VERTRAG_KOPF_NATIONEN WHERE ID_VERTRAG_KOPF = " & Me.IdVertragKopf)
            Else
                ' Each entry goes through CLng before it is concatenated into SQL, so only numeric
                ' ids reach the statements.
                Dim idListNationen As String = IdList(Me.uctHerkunftsland.Tag)
                ' Syncs the links in two steps: delete the ones not in the list, then insert the
                ' missing ones. Example: stored {3,5} with Tag "5,8" deletes 3 and inserts 8. Rows
                ' come from T_NATIONEN, so only existing nations are inserted, and an id repeated
                ' in the Tag is added once.
                C_Data.ExecuteSQL("DELETE FROM VERTRAG_KOPF_NATIONEN WHERE ID_VERTRAG_KOPF = " & Me.IdVertragKopf & " AND ID_T_NATIONEN NOT IN (" & idListNationen & ")")
                C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF_NATIONEN (ID_VERTRAG_KOPF,ID_T_NATIONEN) SELECT " & Me.IdVertragKopf & ",T_NATIONEN.ID FROM T_NATIONEN LEFT JOIN VERTRAG_KOPF_NATIONEN A ON A.ID_VERTRAG_KOPF = " & Me.IdVertragKopf & " AND A.ID_T_NATIONEN = T_NATIONEN.ID WHERE A.ID IS NULL AND T_NATIONEN.ID IN (" & idListNationen & ")")
            End If


            ' The free fields live in a separate table keyed by ID_VERTRAG_KOPF instead of ID.
            ExecuteFormatSQL("VERTRAG_KOPF_FREE", "ID_VERTRAG_KOPF", Me.IdVertragKopf,
                           {{"FREIDATUM1", Me.ucdFreiDatum1},
                           {"FREIDATUM2", Me.ucdFreiDatum2},
                           {"FREIDATUM3", Me.ucdFreiDatum3},
                           {"FREIDATUM4", Me.ucdFreiDatum4},
                           {"FREIDATUM5", Me.ucdFreiDatum5},
                           {"FREITEXT1", Me.uctFreiText1},
                           {"FREITEXT2", Me.uctFreiText2},
                           {"FREITEXT3", Me.uctFreiText3},
                           {"FREITEXT4", Me.uctFreiText4},
                           {"FREITEXT5", Me.uctFreiText5},
                           {"FREINUM1", Me.ucnFreiNum1},
                           {"FREINUM2", Me.ucnFreiNum2},
                           {"FREINUM3", Me.ucnFreiNum3},
                           {"FREINUM4", Me.ucnFreiNum4},
                           {"FREINUM5", Me.ucnFreiNum5},
                           {"ID_T_RELTABLE1", Me.uchRelTable1},
                           {"ID_T_RELTABLE2", Me.uchRelTable2},
                           {"ID_T_RELTABLE3", Me.uchRelTable3},
                           {"ID_T_RELTABLE4", Me.uchRelTable4},
                           {"ID_T_RELTABLE5", Me.uchRelTable5},
                           {"FREIBIT1", Me.uccFreiBit1},
                           {"FREIBIT2", Me.uccFreiBit2},
                           {"FREIBIT3", Me.uccFreiBit3},
                           {"FREIBIT4", Me.uccFreiBit4},
                           {"FREIBIT5", Me.uccFreiBit5}})


            ' Starts from an empty coordinate. It is replaced only when both latitude and
            ' longitude are filled, so a half-entered position counts as none.
            Dim setStandard As New C_CoordWGS84("", "")

            If Me.uctGeoPositionLatES.Value <> "" And Me.uctGeoPositionLongES.Value <> "" Then
                setStandard = New C_CoordWGS84(Me.uctGeoPositionLatES.Value, Me.uctGeoPositionLongES.Value)
            End If

            ' Reads the current position link. A NULL column gives "" through ToString. The header
            ' row exists at this point, so Rows(0) is present.
            Dim IdGEOposition As String = C_Data.Table("SELECT ID_GEO_POSITION_ES FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf).Rows(0).Item(0).ToString

            ' An empty Latitude_D is treated as no position.
            If setStandard.Latitude_D = "" Then
                If IdGEOposition <> "" Then
                    ' The reference is cleared before the GEO_POSITION row is deleted, both in one
                    ' batch, so the header never points to a deleted row.
                    C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_GEO_POSITION_ES = NULL WHERE ID = " & IdVertragKopf & " DELETE FROM GEO_POSITION WHERE ID = " & IdGEOposition)
                End If
            Else
                ' The spatial reference id comes from the STANDART_SRID option.
                Dim geo As C_GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))

                Dim SQL_GeoCoord As String = geo.GetSQL_Geometry_Point(New GeoPoint(setStandard.Latitude, setStandard.Longitude))

                If IdGEOposition = "" Then
                    ' The insert and the link share one batch, so SCOPE_IDENTITY returns the id of
                    ' the row just inserted.
                    C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  VALUES (" & ID_User & "," & ID_User & ",GETDATE() , GETDATE() , " & SQL_GeoCoord & ") UPDATE VERTRAG_KOPF Set ID_GEO_POSITION_ES = (Select SCOPE_IDENTITY()) WHERE ID = " & Me.IdVertragKopf)
                Else
                    ' An existing point is updated in place and keeps its id, so the header link
                    ' stays valid.
                    C_Data.ExecuteSQL("UPDATE GEO_POSITION Set  ID_USERS_ANDERUNG = " & ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,   GEO = " & SQL_GeoCoord & " WHERE ID =" & IdGEOposition)
                End If
            End If

            ' Commits any cell edit still open in the grid, so the last checkbox change is
            ' included in the loop below.
            Me.gvKopfDoc.CloseEditor()

            For ii As Integer = 0 To Me.gvKopfDoc.RowCount - 1
                ' Stores each row's print flag as 1 or 0, keyed by the row's ID.
                C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET PDF_DRUCKEN = " & IIf(Me.gvKopfDoc.GetRowCellValue(ii, "PDF_DRUCKEN"), 1, 0) & " WHERE ID = " & Me.gvKopfDoc.GetRowCellValue(ii, "ID"))
            Next

            ' The NUTS Tag is a comma list. Rows are reused rather than all deleted and
            ' re-inserted.
            If Me.uctNuts.Tag = "" Then
                C_Data.ExecuteSQL("DELETE FROM VERTRAG_KOPF_NUTS WHERE ID_VERTRAG_KOPF = " & IdVertragKopf)
            Else

                Dim datatabNuts As DataTable = C_Data.Table("SELECT ID,ID_NUTS FROM VERTRAG_KOPF_NUTS WHERE ID_VERTRAG_KOPF = " & IdVertragKopf)

                Dim strTag() As String = Split(Me.uctNuts.Tag, ",")

                ' Matching pass: each tag already stored removes its row from the local table and
                ' blanks itself. Afterwards, the tags left over are new and the rows left over are
                ' obsolete.
                For i As Integer = 0 To UBound(strTag)
                    For ii As Integer = 0 To datatabNuts.Rows.Count - 1
                        If datatabNuts.Rows(ii)("ID_NUTS").ToString = strTag(i) Then
                            datatabNuts.Rows.Remove(datatabNuts.Rows(ii))
                            strTag(i) = ""
                            Exit For
                        End If
                    Next
                Next

                ' New tags first overwrite obsolete rows, then get inserted once none are left.
                ' Example: stored {A:10, B:20} with Tag "20,30,40" matches B, updates A to 30 and
                ' inserts 40. CLng keeps the values numeric.
                For i As Integer = 0 To UBound(strTag)
                    If strTag(i) <> "" Then
                        If datatabNuts.Rows.Count = 0 Then
                            C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF_NUTS (ID_VERTRAG_KOPF,ID_NUTS) VALUES (" & IdVertragKopf & "," & CLng(strTag(i)).ToString() & ")")
                        Else
                            C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_NUTS SET ID_NUTS = " & CLng(strTag(i)).ToString() & " WHERE ID = " & datatabNuts.Rows(0)("ID"))
                            datatabNuts.Rows.Remove(datatabNuts.Rows(0))
                        End If
                    End If
                Next

                ' Any rows still unused after the new tags are placed are deleted.
                For i As Integer = 0 To datatabNuts.Rows.Count - 1
                    C_Data.ExecuteSQL("DELETE FROM VERTRAG_KOPF_NUTS WHERE ID = " & datatabNuts.Rows(i)("ID"))
                Next

            End If

        ElseIf Me.xtcMain.SelectedTabPage.Name = Me.xtpBahn.Name Then

            ' Each rail sub-control gets the header id before it saves.
            ucBahnVersand.Id_Kopf = Me.IdVertragKopf
            ucBahnVia.Id_Kopf = Me.IdVertragKopf
            ucBahnEmpfangs.Id_Kopf = Me.IdVertragKopf
            ucBahnVersand.SaveData()
            ucBahnVia.SaveData()
            ucBahnEmpfangs.SaveData()

        End If

        istChange = True
        EnableButtons(True)

        ExecuteCustomAddon("SAVE")

    End Sub

    ''' <summary>
    ''' Rebuilds a comma list with every entry converted through CLng. For example, "3,7" gives
    ''' "3,7", while an empty or non-numeric entry throws.
    ''' </summary>
    Private Shared Function IdList(tag As String) As String
        Return String.Join(",", Array.ConvertAll(Split(tag, ","), Function(s As String) CLng(s).ToString()))
    End Function

    ''' <summary>
    ''' For a contract that was never saved, Cancel closes the host form. Otherwise it reloads the
    ''' current tab from the database, dropping unsaved edits.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If Me.bolNew Then
            CType(Me.Parent, DevExpress.XtraEditors.XtraForm).Close()
            Exit Sub
        End If

        If Me.xtcMain.SelectedTabPage.Name = Me.xtpKopf.Name Then
            RefreshData()
        ElseIf Me.xtcMain.SelectedTabPage.Name = Me.xtpBahn.Name Then
            ucBahnVersand.RefreshGrid()
            ucBahnVia.RefreshGrid()
            ucBahnEmpfangs.RefreshGrid()
        End If

        EnableButtons(True)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ExecuteCustomAddon("CLOSE")
        ' Runs the "CLOSE" addon first, then posts the system command to the window that hosts
        ' this widget's document.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, CType(CType(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, 61728)
    End Sub

    ''' <summary>
    ''' Localized strings are loaded before the custom action menu is set up.
    ''' </summary>
    Private Sub ucVertragKopf_edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        C_Loc.LoadFormStrings(Me, True)

        Dim cFormAction As New C_FormAction(Me)
        cFormAction.InitCustomActionMenu()

    End Sub

    Private Sub ucnSkontoTage_ValueChanged() Handles ucnSkontoTage1.ValueChanged, ucnSkontoTage2.ValueChanged
        Me.Locked_Skonto()
    End Sub

    ''' <summary>
    ''' With a payment-terms record linked (Tag not empty), all four discount fields are locked to
    ''' its values. Without one, a discount percentage is locked and cleared whenever its day count
    ''' is empty. Example: no link and empty SkontoTage2 locks Skonto2 and clears it.
    ''' </summary>
    Private Sub Locked_Skonto()
        Me.ucnSkontoTage1.ValueLock = (Me.ucnNettoTage.Tag <> "")
        Me.ucnSkontoTage2.ValueLock = (Me.ucnNettoTage.Tag <> "")
        Me.ucnSkonto1.ValueLock = ((Me.ucnNettoTage.Tag <> "") OrElse (Me.ucnSkontoTage1.Value = ""))
        If Me.ucnSkonto1.ValueLock = True Then
            If Me.ucnNettoTage.Tag = "" Then
                Me.ucnSkonto1.Value = ""
            End If
        End If
        Me.ucnSkonto2.ValueLock = ((Me.ucnNettoTage.Tag <> "") OrElse (Me.ucnSkontoTage2.Value = ""))
        If Me.ucnSkonto2.ValueLock = True Then
            If Me.ucnNettoTage.Tag = "" Then
                Me.ucnSkonto2.Value = ""
            End If
        End If
    End Sub

    Private Sub ucnNettoTage_DoubleClick(sender As Object, e As EventArgs) Handles ucnNettoTage.DoubleClick
        Me.ucnNettoTage_ValuePressCtrl()
    End Sub

    ''' <summary>
    ''' Lookup over the permitted payment-terms records. Captions become column aliases, with single
    ''' quotes doubled so they stay valid inside the quoted alias.
    ''' </summary>
    Private Sub ucnNettoTage_ValuePressCtrl() Handles ucnNettoTage.ValuePressCtrl
        Dim strSQLpos As String = "SELECT ID, NUMMER, LANG as '" & Replace(ColString("264"), "'", "''") & "', SKONTOTAGE1 as '" & Replace(Me.ucnSkontoTage1.ValueCaption, "'", "''") & "', SKONTO1 as '" & Replace(Me.ucnSkonto1.ValueCaption, "'", "''") & "', SKONTOTAGE2 as '" & Replace(Me.ucnSkontoTage2.ValueCaption, "'", "''") & "', SKONTO2 as '" & Replace(Me.ucnSkonto2.ValueCaption, "'", "''") & "', NETTOTAGE as '" & Replace(Me.ucnNettoTage.ValueCaption, "'", "''") & "' FROM T_NETTOTAGE WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR "
        Dim result As Integer
        If C_Position.GridHelp(Me.ParentForm, Me.ucnNettoTage.ValueCaption, result, strSQLpos) Then
            ' Loads the chosen record and copies its id into the Tag, plus net days, description
            ' and both discount pairs.
            Dim d As DataTable = C_Data.Table("SELECT ID,NETTOTAGE, SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2,LANG FROM T_NETTOTAGE WHERE ID = " & result)
            Me.ucnNettoTage.Tag = d.Rows(0)("ID").ToString
            Me.ucnNettoTage.Value = d.Rows(0)("NETTOTAGE").ToString
            Me.ucnNettoTageLong.Text = d.Rows(0)("LANG").ToString
            Me.ucnSkontoTage1.Value = d.Rows(0)("SKONTOTAGE1").ToString
            Me.ucnSkonto1.Value = d.Rows(0)("SKONTO1").ToString
            Me.ucnSkontoTage2.Value = d.Rows(0)("SKONTOTAGE2").ToString
            Me.ucnSkonto2.Value = d.Rows(0)("SKONTO2").ToString
            d = Nothing
        End If

        ' Runs whether or not a record was picked, so the locks always match the current Tag.
        Me.Locked_Skonto()

    End Sub

    ''' <summary>
    ''' Editing the net days by hand drops the link to the payment-terms record and its description,
    ''' which unlocks the discount fields.
    ''' </summary>
    Private Sub ucnNettoTage_ValueChanged() Handles ucnNettoTage.ValueChanged
        Me.ucnNettoTage.Tag = ""
        Me.ucnNettoTageLong.Text = ""
        Me.Locked_Skonto()

    End Sub

    Private Sub xtcKopf_Click(sender As Object, e As EventArgs) Handles xtcVertragData.Click
        ' Clicking the inner tab control flips the buttons' enabled state, judged by the Save
        ' button.
        EnableButtons(Not CBool(bbiSpeichern.Enabled))
    End Sub

    Private Sub xtcMain_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        If Not CBool(bbiSpeichern.Enabled) Then
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        CType(Me.Parent, DevExpress.XtraEditors.XtraForm).Close()
    End Sub

    ''' <summary>
    ''' Either decimal coordinate changing refreshes both degree-minute-second display fields.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLongES.ValueChanged, uctGeoPositionLatES.ValueChanged

        Dim setStandard As New C_CoordWGS84(Me.uctGeoPositionLatES.Value, Me.uctGeoPositionLongES.Value)

        Me.uctGeoLatES.Value = setStandard.Latitude_DMS
        Me.uctGeoLongES.Value = setStandard.Longitude_DMS


    End Sub

    Private Sub gvKopfDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvKopfDoc.DoubleClick
        Me.bbiDocOpen.PerformClick()
    End Sub

    ''' <summary>
    ''' Shows a preview of the focused document. A negative handle means no data row is focused, so
    ''' the preview is cleared.
    ''' </summary>
    Private Sub gvKopfDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKopfDoc.FocusedRowChanged

        Dim dataRow As DataRow = Me.gvKopfDoc.GetDataRow(Me.gvKopfDoc.FocusedRowHandle)

        If Me.gvKopfDoc.FocusedRowHandle < 0 Then
            Me.peKopfDoc.EditValue = Nothing
            Exit Sub
        End If

        ' Builds the preview image from the document name and its file content.
        Me.peKopfDoc.EditValue = JalviVia.c_convertFile.ToImage(dataRow("DOKUMENT").ToString, dataRow("DOKUMENT_FILE"))
        dataRow = Nothing

    End Sub

End Class
