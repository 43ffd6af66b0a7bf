' Builds invoices from prepared billing data or from sales offers, filling each invoice header
' with its timber, goods, surcharge and tax rows. InsertAbrechnung creates a new invoice for one
' category, customer and optional contract, taking its timber from HAB_RECH_DATA rows whose IDs
' sit in the temporary table #AUTOMAT_ABRECH, and can copy header fields from an earlier invoice.
' CreateFromAngebot lets the user pick a released, invoiceable offer and copies it into an
' existing invoice inside one transaction, then refreshes HAB_RECH_DATA once that transaction is
' done. ShowHolz opens an invoice's timber module and reapplies contract prices when that module
' returns True.
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex
Imports ObneZo.WfpNGgen
Imports ObneZo.WfpNGgenLib

Partial Public Class C_Rech

    ''' <summary>
    ''' Returns the new RECH_KOPF ID. A pIdRechKopf_aus, pIdVertragKopf or pIdHabKopf of 0 means
    ''' "none". The #AUTOMAT_ABRECH temporary table must already exist on the same connection, or
    ''' the timber insert below fails.
    ''' </summary>
    Private Function InsertAbrechnung(pIdTkatAdress As Integer, pIdRechKopf_aus As Integer, pIdAdr As Integer, pIdVertragKopf As Integer, pIdHabKopf As Integer) As Integer
        Dim vSql As String
        Dim IdRechKopf As Integer
        vSql = "wfp_RECH_KOPF_INS"
        Dim vParams(2) As Microsoft.Data.SqlClient.SqlParameter
        vParams(0) = DorlaVex.C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
        vParams(1) = DorlaVex.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
        vParams(2) = DorlaVex.C_Data.ParBindInt32("ID_T_KAT_ADRESS", pIdTkatAdress)
        ' The stored procedure returns the new header ID as the first cell of its first row. An
        ' empty result would throw here, before any other row is written.
        IdRechKopf = CType(DorlaVex.C_Data.Table(vSql, vParams).Rows(0).Item(0), Integer)

        ' The customer is always set. The contract column is only added to the SET list when a
        ' contract is given, so with pIdVertragKopf = 0 the header keeps whatever the procedure
        ' put there.
        DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_ADR_KU = " & pIdAdr & IIf(pIdVertragKopf = 0, "", ",ID_VERTRAG_KOPF = " & pIdVertragKopf) & " WHERE ID = " & IdRechKopf)

        KopfNewUpd(IdRechKopf)


        ' When a previous invoice is given, its date, net flag and business case are copied onto
        ' the new header, along with its free fields.
        If pIdRechKopf_aus <> 0 Then
            ' ISNULL keeps net days the new header already has and only falls back to the old
            ' invoice's value when the new one is NULL.
            DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET DATUM_RECH = A.DATUM_RECH,IST_NETTO = A.IST_NETTO,ID_T_GESCHAEFTSFALL = A.ID_T_GESCHAEFTSFALL,NETTOTAGE = ISNULL(RECH_KOPF.NETTOTAGE, A.NETTOTAGE) FROM RECH_KOPF INNER JOIN RECH_KOPF A ON A.ID = " & pIdRechKopf_aus & " WHERE RECH_KOPF.ID = " & IdRechKopf)

            DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF_FREE SET FREIDATUM1=A.FREIDATUM1,FREIDATUM2=A.FREIDATUM2,FREIDATUM3=A.FREIDATUM3,FREITEXT1=A.FREITEXT1,FREITEXT2=A.FREITEXT2,FREITEXT3=A.FREITEXT3,FREINUM1=A.FREINUM1,FREINUM2=A.FREINUM2,FREINUM3=A.FREINUM3,ID_T_RELTABLE1=A.ID_T_RELTABLE1,ID_T_RELTABLE2=A.ID_T_RELTABLE2,ID_T_RELTABLE3=A.ID_T_RELTABLE3 FROM RECH_KOPF_FREE INNER JOIN RECH_KOPF_FREE A ON A.ID_RECH_KOPF = " & pIdRechKopf_aus & " WHERE RECH_KOPF_FREE.ID_RECH_KOPF = " & IdRechKopf)
        End If

        ' Links to the new invoice only the timber from #AUTOMAT_ABRECH that matches this
        ' category, customer and contract, where contract 0 turns into "IS NULL". A nonzero
        ' pIdHabKopf further limits it to that head. The "=0" & pIdHabKopf pattern gives e.g.
        ' "=042", which SQL reads as 42.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF,ID_HAB) SELECT " & IdRechKopf & ",HAB_RECH_DATA.ID_HAB FROM HAB_RECH_DATA INNER JOIN #AUTOMAT_ABRECH ON #AUTOMAT_ABRECH.ID = HAB_RECH_DATA.ID_HAB WHERE HAB_RECH_DATA.ID_T_KAT_ADRESS = " & pIdTkatAdress & " AND HAB_RECH_DATA.ID_ADR = " & pIdAdr & " AND HAB_RECH_DATA.ID_VERTRAG_KOPF " & IIf(pIdVertragKopf = 0, " IS NULL", " = " & pIdVertragKopf) &
      If(pIdHabKopf = 0, " ", " AND HAB_RECH_DATA.ID_HAB IN ( SELECT ID FROM HAB WHERE  HAB.ID_HAB_KOPF=0" & pIdHabKopf & "  ) "))

        ' The timber's lines in the category's standard columns, as the timber selection writes them for an invoice.
        HolzSpalte_SetStandart(IdRechKopf)
        ' Column layout is saved only after the timber rows exist, because they are needed first.
        SaveCol(IdRechKopf, True, 0)

        ' Contract prices only apply when the invoice belongs to a contract.
        If pIdVertragKopf <> 0 Then
            SetVertragPreise(Me, IdRechKopf, True, False)
        End If

        ' Surcharges come before taxes so MakeTaxes works on the final line values.
        Me.InsRechAbschlag(IdRechKopf)

        Me.MakeTaxes(IdRechKopf)
        Return IdRechKopf
    End Function

    'Kopie VK auf Fakt

    Public Shared Function CreateFromAngebot(ByRef pParentFormByRef As Object, pIdRechKopf As Integer, pKatTyp As String, pAddCaption As String) As Boolean
        Dim vStrId As String = ""
        ' Lists offers of the given category type that are released, whose status is flagged
        ' FUR_RECHNUNG, that belong to the current ACL, and that no uncancelled invoice already
        ' references through ID_ANGEBOT_KOPF_AUS. The Replace doubles quotes in pKatTyp so it
        ' stays inside its SQL literal.
        Dim vSql As String = _
          " SELECT ANGEBOT_KOPF.ID, ANGEBOT_KOPF.NUMMER, ANGEBOT_KOPF.DATUM_RECH, " & _
            " ADR.KURZBEZEICHNUNG AS ADR_KUNDE, T_ANGEBOTSTATUS.LANG AS ANGEBOTSTATUS  " & _
            " FROM ANGEBOT_KOPF " & _
            " LEFT JOIN ADR ON ADR.ID = ANGEBOT_KOPF.ID_ADR_KU " & _
            " INNER JOIN T_ANGEBOTSTATUS ON T_ANGEBOTSTATUS.ID = ANGEBOT_KOPF.ID_T_ANGEBOTSTATUS " & _
            " LEFT JOIN RECH_KOPF ON RECH_KOPF.ID_ANGEBOT_KOPF_AUS = ANGEBOT_KOPF.ID " & _
            " AND RECH_KOPF.DATUM_STORNO IS NULL " & _
            " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =  " & _
            " ANGEBOT_KOPF.ID_T_KAT_ADRESS " & _
            " WHERE RECH_KOPF.ID IS NULL " & _
            " AND T_KAT_ADRESS.TYP='" & Replace(pKatTyp, "'", "''") & "'  " & _
            " AND ANGEBOT_KOPF.DATUM_FREIGABE IS NOT NULL " & _
            " AND ISNULL(T_ANGEBOTSTATUS.FUR_RECHNUNG,0) = 1 AND " & _
            " ANGEBOT_KOPF.ID_ACL =0" & LanviVo.C_SharedData.ID_ACL


        ' GridHelp shows the list and writes the chosen offer ID into vStrId. A False result or an
        ' empty selection leaves the invoice untouched and returns False.
        If C_Position.GridHelp(pParentFormByRef, pAddCaption, vStrId, vSql) Then
            '*** IdAngebot muss existieren
            If vStrId = "" Then
                CreateFromAngebot = False
                Exit Function
            End If
            Dim vExtraFieldsUpdate As String = ""
            '##### Namensvergleich RECH_KOPF
            With C_Data.Table("SELECT TOP 1 * FROM ANGEBOT_KOPF ")
                ' TOP 1 * is read only for its column list. Every offer column not named below is
                ' appended as ", COL = ANGEBOT_KOPF.COL", so RECH_KOPF needs a column of each such
                ' name. The listed ones are audit, status, numbering and date fields, which are
                ' handled separately or not copied.
                For i As Integer = 0 To .Columns.Count - 1
                    Select Case .Columns(i).ColumnName
                        Case "ID"
                        Case "ROW_VERSION"
                        Case "DATUM"
                        Case "ID_USERS"
                        Case "DATUM_ANDERUNG"
                        Case "ID_USERS_ANDERUNG"
                        Case "DATUM_GESPERRT"
                        Case "ID_USERS_GESPERRT"
                        Case "DATUM_FREIGABE"
                        Case "ID_USERS_FREIGABE"
                        Case "NUMMER"
                        Case "DATUM_VON"
                        Case "DATUM_BIS"
                        Case "ID_T_ANGEBOTSTATUS"
                        Case "CONFIG_HOLZ"
                        Case "CONFIG_WAREN"
                        Case "DATUM_NETTO"
                        Case "DATUM_SKONTO1"
                        Case "DATUM_SKONTO2"
                        Case "DATUM_RECH"
                        Case "ID_AUFTRAG_KOPF"

                        Case Else
                            ' Each fragment starts with a comma because it follows the fixed
                            ' SKONTOTAGE2 assignment.
                            vExtraFieldsUpdate = vExtraFieldsUpdate & "," & .Columns(i).ColumnName & " = " & "ANGEBOT_KOPF." & .Columns(i).ColumnName
                    End Select

                Next
            End With

            'hier sind alle gleichnamigen Felder enthalten


            '****Hauptdaten**** 
            C_Data.BeginTransaction()
            Try

                ' Payment terms are carried over as day counts rather than dates. For example, an
                ' offer dated the 1st with net date the 31st gives NETTOTAGE 30, while DATUM_RECH
                ' becomes today.
                vSql = "UPDATE RECH_KOPF SET RECH_KOPF.ID_ANGEBOT_KOPF_AUS =" & vStrId & ", DATUM_RECH = GETDATE()," & _
                         "NETTOTAGE = DATEDIFF(day,ANGEBOT_KOPF.DATUM_RECH,ANGEBOT_KOPF.DATUM_NETTO)," & _
                         "SKONTOTAGE1 = DATEDIFF(day,ANGEBOT_KOPF.DATUM_RECH,ANGEBOT_KOPF.DATUM_SKONTO1)," & _
                        "SKONTOTAGE2 = DATEDIFF(day,ANGEBOT_KOPF.DATUM_RECH,ANGEBOT_KOPF.DATUM_SKONTO2)" & vExtraFieldsUpdate
                ' The offer joins by ID alone, so every target row gets the same single offer's
                ' values.
                vSql = vSql & " FROM RECH_KOPF LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID= 0" & vStrId & " WHERE RECH_KOPF.ID = 0" & pIdRechKopf

                C_Data.ExecuteSQL(vSql)

                '****free **** 
                vExtraFieldsUpdate = ""
                '##### Namensvergleich RECH_KOPF_FREE
                With C_Data.Table("SELECT TOP 1 * FROM ANGEBOT_KOPF_FREE")
                    ' Free fields are matched by name in the same way, skipping only the key and
                    ' the parent link. Here the first fragment gets no leading comma because
                    ' nothing precedes it in SET.
                    For i As Integer = 0 To .Columns.Count - 1

                        Select Case .Columns(i).ColumnName
                            Case "ID"
                            Case "ID_ANGEBOT_KOPF"
                            Case Else
                                vExtraFieldsUpdate = vExtraFieldsUpdate & IIf(vExtraFieldsUpdate = "", "", ",") & .Columns(i).ColumnName & " = " & "ANGEBOT_KOPF_FREE." & .Columns(i).ColumnName
                        End Select

                    Next
                End With
                'hier sind alle gleichnamigen Felder enthalten
                vSql = "UPDATE RECH_KOPF_FREE SET " & vExtraFieldsUpdate
                ' The free row is matched by invoice ID and must already exist, since this is an
                ' UPDATE.
                vSql = vSql & " FROM RECH_KOPF_FREE LEFT JOIN ANGEBOT_KOPF_FREE ON ANGEBOT_KOPF_FREE.ID_ANGEBOT_KOPF = " & vStrId & " WHERE RECH_KOPF_FREE.ID_RECH_KOPF = " & pIdRechKopf
                C_Data.ExecuteSQL(vSql)

                'DEFAULT Folgen in aktueller Zeile leer

                HolzSpalte_SetStandart(pIdRechKopf)
                ' The standard timber and goods columns are set before any lines are copied in.
                ArtikelSpalte_SetStandart(pIdRechKopf)

                '****MwSteuer****
                vSql = "INSERT INTO RECH_MWST (ID_RECH_KOPF,ID_T_MWST,PREIS,PREIS_GRUND,PREIS_SKONTO,PREIS_GRUND_SKONTO) " & _
                       "SELECT " & pIdRechKopf & ",ID_T_MWST,PREIS,PREIS_GRUND,PREIS_SKONTO,PREIS_GRUND_SKONTO " & _
                       " FROM ANGEBOT_MWST WHERE ID_ANGEBOT_KOPF = " & vStrId
                ' Tax totals are copied as stored on the offer, not recalculated.
                C_Data.ExecuteSQL(vSql)


                '****Waren****
                '#Tabelle RECH_WAREN
                vSql = "INSERT INTO RECH_WAREN (ID_RECH_KOPF, NUMMER, KURZ, LANG, BEZEICHNUNG, BEMERKUNG, ID_T_ME, ID_WARENKATALOG_NUR_INFO, " & _
                " ID_T_WAREN_GR, PREIS_EINH, MENGE, PREIS, ID_T_MWST, ORDNUNG, RABATT, " & _
                " FREIDATUM1, FREIDATUM2, " & _
                " FREITEXT1, FREITEXT2, FREITEXT3, FREITEXT4, FREITEXT5, " & _
                " FREINUM1, FREINUM2, " & _
                " FREIBIT1, FREIBIT2, FREIBIT3, FREIBIT4, " & _
                " DATUM_LEISTBRING, ID_T_QUASATOR, ID_T_GEMARKUNG, ID_T_KAT_PREISE, ID_ADR_LIEF,BESCHREIBUNG)  " & _
                " OUTPUT INSERTED.ID" & _
                " SELECT " & pIdRechKopf & ", NUMMER, KURZ, LANG, BEZEICHNUNG, BEMERKUNG, ID_T_ME, ID_WARENKATALOG_NUR_INFO, " & _
                " ID_T_WAREN_GR, PREIS_EINH, MENGE, PREIS, ID_T_MWST, ORDNUNG, RABATT, " & _
                " FREIDATUM1, FREIDATUM2, " & _
                " FREITEXT1, FREITEXT2, FREITEXT3, FREITEXT4, FREITEXT5, " & _
                " FREINUM1, FREINUM2, " & _
                " FREIBIT1, FREIBIT2, FREIBIT3, FREIBIT4, " & _
                " DATUM_LEISTBRING, ID_T_QUASATOR, ID_T_GEMARKUNG, ID_T_KAT_PREISE, ID_ADR_LIEF,BESCHREIBUNG" & _
                " FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF = " & vStrId


                ' OUTPUT INSERTED.ID makes the insert return one row per new goods line, so each
                ' copied line's new ID can be handed to the after-update procedure below.
                Dim vDtWareOld As System.Data.DataTable = C_Data.Table(vSql)
                For i As Integer = 0 To vDtWareOld.Rows.Count - 1
                    C_Data.ExecuteSQL("cust_wfp_RECH_WAREN_AFTER_UPDATE", New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("pID_RECH_WAREN", vDtWareOld.Rows(i).Item(0)), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), _
               C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})
                Next
                ' übertragen der Artikelabschläge und geänderten Positionsdaten
                vSql = "INSERT INTO RECH_ABSCHLAG (ID_RECH_KOPF,ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE, " & _
                        "BEZEICHNUNG,WERT, WERT_LINE,SUBSET_DEF,ID_T_MWST, MWST_WIE_HOLZ,PREIS,PREIS_GRUND, " & _
                        "SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS) " & _
                        "SELECT " & pIdRechKopf & ",ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE, " & _
                        "BEZEICHNUNG,WERT, WERT_LINE,SUBSET_DEF,ID_T_MWST, MWST_WIE_HOLZ,PREIS,PREIS_GRUND, " & _
                "SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS" & _
                        " FROM ANGEBOT_ABSCHLAG WHERE ID_ANGEBOT_KOPF = " & vStrId
                ' Header-level and line-level surcharges are copied with their lines, bounds and
                ' tax settings.
                C_Data.ExecuteSQL(vSql)
                '''''''''#Tabelle RECH_HOLZ###
                vSql = "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF,ID_HAB , ID_VERTRAG_MENGEN, ID_VERTRAG_PREIS ) " & _
                    "SELECT " & pIdRechKopf & ",ID_HAB , ID_VERTRAG_MENGEN, ID_VERTRAG_PREIS " & _
                    " FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = " & vStrId
                ' Timber links keep their contract quantity and price references. Their surcharge
                ' head is set in the loop below.
                C_Data.ExecuteSQL(vSql)


                ' Finds each distinct, non-NULL timber surcharge head used by the offer. Each one
                ' is recreated once for the invoice.
                vSql = "SELECT ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF =  " & vStrId & " GROUP BY ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF HAVING ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF IS NOT NULL"
                With C_Data.Table(vSql)

                    For i1 As Integer = 0 To .Rows.Count - 1
                        Dim vNewID As Integer = 0
                        ' Creates a new invoice surcharge head for this invoice. vNewID is then
                        ' used as the parent for the copied surcharge values and for the
                        ' re-pointed timber links.
                        C_Layout.ExecuteFormatSQL("RECH_HOLZ_ABSCHLAG_KOPF", "ID", vNewID, {{"ID_RECH_KOPF", pIdRechKopf}})
                        vSql = "INSERT INTO RECH_HOLZ_ABSCHLAG (ID_RECH_HOLZ_ABSCHLAG_KOPF,WERT,WERT_TYP,BEZEICHNUNG) " & _
                        "SELECT " & vNewID & ",WERT,WERT_TYP,BEZEICHNUNG" & _
                        " FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & .Rows(i1).Item(0) & " ORDER BY ID"

                        C_Data.ExecuteSQL(vSql)

                        ' Only the timber that hung on this particular offer head is moved to the
                        ' new head. Timber without a head keeps NULL.
                        vSql = "UPDATE RECH_HOLZ_HAB SET ID_RECH_HOLZ_ABSCHLAG_KOPF = " & vNewID & " WHERE ID_RECH_KOPF = " & pIdRechKopf & " AND ID_HAB IN " & _
                         "(SELECT ID_HAB FROM ANGEBOT_HOLZ_HAB " & _
                         "WHERE ID_ANGEBOT_KOPF = " & vStrId & " " & _
                         "AND ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & .Rows(i1).Item(0) & ")"
                        C_Data.ExecuteSQL(vSql)
                    Next


                End With

                Dim vColSearch() As String
                Dim vColInfo As CalbeTra.ModuleConfig
                'example config saved in module:ID_T_ME-Column:counter
                vColSearch = Strings.Split(C_Data.Table("SELECT ISNULL(CONFIG_HOLZ,'57;59;60;62|1|0') FROM RECH_KOPF WHERE ID=0" & pIdRechKopf).Rows(0).Item(0).ToString, "|")
                ' ReDim Preserve forces exactly three parts, so a stored value with fewer "|"
                ' segments leaves the missing ones as Nothing instead of throwing on index 2. The
                ' default string is split into "57;59;60;62", "1" and "0".
                ReDim Preserve vColSearch(2)
                'hole Typ-Information der Spalte
                vColInfo = WfpNGgen.C_Gen.FillModuleColumns(WfpNGgen.C_Gen.TypGen("RECH_HDS"), "")
                Dim vColIdList As String = vColSearch(0)
                ' A missing or empty counter part is turned into "" so the SaveCol calls fall back
                ' to 0.
                Dim vPosCounter As String = If(IsNothing(vColSearch(2)), "", vColSearch(2))
                'Spalten-ID überführen in Spaltencaption
                Dim vColCaptionList As New System.Collections.ArrayList
                Dim vColIdENList As New System.Collections.ArrayList


                ' The column IDs are separated by ";" and turned into captions using the RECH_HDS
                ' module's column info.
                Dim vColIdSearch() As String = Strings.Split(vColIdList, ";")

                For i4 As Integer = 0 To UBound(vColIdSearch)
                    vColIdENList.Add(vColIdSearch(i4))
                Next

                For i3 As Integer = 0 To vColIdENList.Count - 1
                    vColCaptionList.Add(WfpNGgen.C_Gen.GetColumnCaption(vColIdENList(i3), vColInfo))
                Next
                SaveCol(pIdRechKopf, vColIdENList, vColCaptionList, IIf(vPosCounter = "", 0, vPosCounter))

                ' Overwrites each invoice timber line's unit, tax code and unit price with the
                ' values of the offer timber line for the same HAB. Lines without a match keep
                ' their values.
                vSql = "UPDATE RH SET " & _
                " RH.ID_T_ME = A.ID_T_ME " & _
                " ,RH.ID_T_MWST = A.ID_T_MWST" & _
                 " ,RH.PREIS_EINH = A.PREIS_EINH" & _
                " FROM RECH_HOLZ RH " & _
               " INNER JOIN RECH_HOLZ_HAB RHH on RHH.ID_RECH_HOLZ =RH.ID AND  RH.ID_RECH_KOPF = 0" & pIdRechKopf & _
               " INNER JOIN ( " & _
                " select AHH.ID_HAB," & _
                 "AH.ID_T_ME,AH.ID_T_MWST," & _
                  " AH.PREIS_EINH" & _
                  " from ANGEBOT_HOLZ_HAB AHH " & _
                  " INNER JOIN ANGEBOT_HOLZ AH ON AH.ID  =AHH.ID_ANGEBOT_HOLZ " & _
                " WHERE AH.ID_ANGEBOT_KOPF = " & vStrId & " ) A on A.ID_HAB = RHH.ID_HAB " & _
                 " WHERE RH.ID_RECH_KOPF = " & pIdRechKopf

                C_Data.ExecuteSQL(vSql)

                ' Column data is saved again now that unit, tax and unit price come from the
                ' offer.
                SaveCol(pIdRechKopf, vColIdENList, vColCaptionList, IIf(vPosCounter = "", 0, vPosCounter))


                DorlaVex.C_Data.Commit()
            Catch ex As Exception
                ' Any failure rolls back every copy step, shows error FE-GL-37 with the exception
                ' text and returns False.
                DorlaVex.C_Data.Rollback()
                C_MssgBox.Meldung("FE-GL-37{" & ex.Message & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
                CreateFromAngebot = False
                Exit Function
            End Try
            ' Runs only after a successful commit, outside the transaction.
            SaveHAB_RECH_DATA(pIdRechKopf)
            CreateFromAngebot = True
        Else
            CreateFromAngebot = False
        End If

    End Function

    ''' <summary>
    ''' Returns what the timber module returns. Only on True are contract prices applied again, so
    ''' timber chosen there gets contract prices.
    ''' </summary>
    Public Shared Function ShowHolz(ByRef pParentFormByRef As Object, pIdRechKopf As Integer, Optional pAddCaption As String = "") As Boolean
        Dim vfrm As New F_IZ_Ribb
        ShowHolz = vfrm.RunMDI("RECH_HDS", pIdRechKopf, False, pAddCaption)
        If ShowHolz Then
            SetVertragPreise(pParentFormByRef, pIdRechKopf, True, False)
        End If
    End Function


End Class
