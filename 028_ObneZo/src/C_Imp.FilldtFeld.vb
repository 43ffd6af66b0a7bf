' Builds the field mapping for an import run. FilldtFeld reads the stored mapping rows of model
' ID_KOPF_MODELS and turns each one into a dtFeld row. Each row pairs a source with a target table
' and column; the source is a table and column in dsXML, a fixed text, a text block or a
' target-name marker. Along the way it settles _ID_T_HABART from a standard entry, from the model
' and, for IMPORTFHP, from a flagged row. It also fills dtReltable with the allowed relation
' entries for positions 1 to 5 of HAB_KOPF, HAB and POLTER. dsXML, ImportTyp and ID_KOPF_MODELS
' must be set before the call, because the checks and queries read them. Mappings whose source or
' target cannot be resolved are left out of dtFeld without an error.
Imports DorlaVex
Imports LanviVo
Imports ObraBex
Imports DevExpress.XtraReports

Imports Selection = WfpNGgen.C_Selection 'TordeLin20251112

Partial Public Class C_Imp

    'TordeLin20211030 start
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' FilldtFeld
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub FilldtFeld()

        'TordeLin20250717 start
        _ID_T_HABART = 0
        ' The harvest type starts from the standard entry only for IMPORTWFP and IMPORTNG. Every
        ' other import type keeps the 0 set just above until the model row or the IMPORTFHP step
        ' at the end supplies a value.
        Select Case ImportTyp
            Case "IMPORTWFP", "IMPORTNG"
                ' Column 0 of this result is ID. If several allowed rows carry STANDART = 1, there
                ' is no ORDER BY, so the one taken is whichever the database returns first.
                Dim dttmp As DataTable = C_Data.Table("Select ID,KURZ,STANDART FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0 And STANDART = 1")
                ' An empty result is checked first because Rows(0) would throw on a table without
                ' rows.
                If dttmp.Rows.Count > 0 Then
                    _ID_T_HABART = CInt(dttmp.Rows(0)(0))
                Else
                    ' With no allowed standard entry the value stays 0, which the IMPORTFHP step
                    ' at the end reads as not yet set.
                    _ID_T_HABART = 0
                End If
                ' Only drops the local reference; this table is not read again.
                dttmp = Nothing
        End Select

        'TordeLin20211223 start
        dtReltable = C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ,EINST_REL_POS.MODUL,EINST_REL_POS.POS FROM T_RELTABLE INNER JOIN EINST_REL_POS ON EINST_REL_POS.ID_T_RELTABLE_TYP = T_RELTABLE.ID_T_RELTABLE_TYP " +
                                "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND EINST_REL_POS.MODUL IN ('HAB_KOPF','HAB','POLTER') AND EINST_REL_POS.POS IN (1,2,3,4,5)" + Selection.ACL("T_RELTABLE", C_SharedData.ID_ACL)) 'TordeLin20250320
        'TordeLin20211223 end

        'TordeLin20211030 start
        dtFeld = New DataTable
        ' dtFeld holds one row per usable mapping. TABLE_XML and FIELD_XML name the source in
        ' dsXML, or TABLE_XML holds a marker such as FIXVALUE, TEXTBAUSTEIN or Ziel-HAB-Name.
        ' TABLE_WFP and FIELD_WFP name the target, and FIXVALUE carries the stored text for the
        ' marker rows. Rows mapped from a real source column leave FIXVALUE as DBNull, and all
        ' five columns are strings.
        dtFeld.Columns.Add("TABLE_XML", GetType(String))
        dtFeld.Columns.Add("FIELD_XML", GetType(String))
        dtFeld.Columns.Add("TABLE_WFP", GetType(String))
        dtFeld.Columns.Add("FIELD_WFP", GetType(String))
        dtFeld.Columns.Add("FIXVALUE", GetType(String))

        'TordeLin20250717 start
        Dim dt As DataTable = C_Data.Table("SELECT FELD_XML FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & ID_KOPF_MODELS & " AND FELD_WFP = 'HAB.ID_T_HABART'")
        ' A model row for HAB.ID_T_HABART overrides the standard harvest type. For this row
        ' FELD_XML holds the id itself, not a Table.Column path, which is why the main mapping
        ' query below excludes it.
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0)("FELD_XML")) Then
                ' CInt throws for non-numeric text here. A DBNull value, like a missing row,
                ' leaves whatever the standard lookup produced.
                _ID_T_HABART = CInt(dt.Rows(0)("FELD_XML"))
            End If
        End If
        ' dt is reused for the mapping query below, so this only releases the small lookup result
        ' first.
        dt = Nothing
        'TordeLin20250717 end

        'TordeLin20240221 start Los Relation Felder
        Dim dtLosFeld As DataTable
        Dim sLos() As String
        ' The standard HAB_LOS model holds a semicolon-separated list of base control names,
        ' written without the Los suffix. The Los check after the target mapping compares each Los
        ' mapping against this list.
        dtLosFeld = C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
        If dtLosFeld.Rows.Count = 0 Then
            ' Visual Basic's Split on an empty string returns one empty element, not an empty
            ' array. UBound(sLos) is therefore 0 and the later loop still runs once, comparing the
            ' name with just the text Los.
            sLos = Split("", ";")
        Else
            ' A DBNull MODEL becomes an empty string through ToString, so it behaves like the
            ' no-row case above.
            sLos = Split(dtLosFeld.Rows(0)("MODEL").ToString, ";")
        End If
        ' Only the split names in sLos are needed from here on.
        dtLosFeld = Nothing
        'TordeLin20240221 end Los Relation Felder

        dt = C_Data.Table("SELECT FELD_XML,FELD_WFP,FIXTEXT FROM MODELS_IMP_KOPF WHERE ID_MODELS=" & ID_KOPF_MODELS & " AND not (FELD_WFP IN ('HAB.ID_T_HABART')) ORDER BY ID") 'TordeLin20250717
        ' Each stored mapping passes two stages. First the source side is resolved and, for
        ' regular paths, checked against dsXML. Then FELD_WFP is translated into a target table
        ' and column. A row reaches dtFeld only if both stages leave bOk True.
        For i As Integer = 0 To dt.Rows.Count - 1
            'feststellen, wenn Zieldaten in einer Tabelle ist
            Dim bOk As Boolean = True

            Dim dr As DataRow
            ' NewRow gives a row with the dtFeld schema that is not part of the table until
            ' Rows.Add. Rows rejected below are discarded and never touch dtFeld.
            dr = dtFeld.NewRow
            Dim dre As DataRow = dt.Rows(i)
            'Work on Tablename to lookup if data avaiable
            If dt.Rows(i).Item("FELD_XML").ToString = "Fixtext" Then
                ' Fixtext mappings take no value from the XML data. The stored FIXTEXT is carried
                ' in FIXVALUE, and the dsXML check is skipped, so such a row is kept even when
                ' dsXML has no matching table.
                dr.Item("TABLE_XML") = "FIXVALUE"
                dr.Item("FIELD_XML") = ""
                dr.Item("FIXVALUE") = dt.Rows(i).Item("FIXTEXT").ToString
            ElseIf dt.Rows(i).Item("FELD_XML").ToString = "Textbaustein" Then
                ' Textbaustein mappings are built like Fixtext, with FIXTEXT in FIXVALUE, but
                ' under their own marker TEXTBAUSTEIN so the two kinds stay distinguishable in
                ' dtFeld.
                dr.Item("TABLE_XML") = "TEXTBAUSTEIN"
                dr.Item("FIELD_XML") = ""
                dr.Item("FIXVALUE") = dt.Rows(i).Item("FIXTEXT").ToString

                'TordeLin20250626 start
            ElseIf dt.Rows(i).Item("FELD_XML").ToString = "Ziel-HAB-Name" Then
                ' The Ziel-HAB-Name marker carries neither a source column nor a fixed text; only
                ' the target mapping below is resolved for it.
                dr.Item("TABLE_XML") = "Ziel-HAB-Name"
                dr.Item("FIELD_XML") = ""
                dr.Item("FIXVALUE") = ""
                'TordeLin20250626 end

            ElseIf dt.Rows(i).Item("FELD_WFP").ToString = "PREISEINH" Then 'TordeLin20211109


                ' A PREISEINH mapping always reads column Preis of table Holz, without the dsXML
                ' existence check that the regular branch makes.
                dr.Item("TABLE_XML") = "Holz"
                dr.Item("FIELD_XML") = "Preis"
                ' Rewriting FELD_WFP in the in-memory row sends the Select below into the HRD_PRS
                ' prefix branch. The target therefore becomes HAB_RECH_DATA, with a FIELD_WFP
                ' built from the stored FELD_XML; for example, FELD_XML X gives HRD_PRSX. The
                ' change stays in dt and is not written back by this method.
                dt.Rows(i).Item("FELD_WFP") = "HRD_PRS" + dt.Rows(i).Item("FELD_XML").ToString 'TordeLin20211109

            Else
                ' A regular source is written as Table.Column, for example Kopf.Name, which splits
                ' at the dot into Kopf and Name.
                Dim sSplitTable As String() = dt.Rows(i).Item("FELD_XML").ToString.Split(".")
                ' The mapping is kept only if there are exactly two parts, the table exists in
                ' dsXML with at least one row, and the column exists. A.B.C gives three parts and
                ' is dropped, as is a path without a dot or one naming an empty table. AndAlso
                ' stops at the first failed test, so sSplitTable(1) is never read for a one-part
                ' path.
                If UBound(sSplitTable) = 1 AndAlso dsXML.Tables.Contains(sSplitTable(0)) AndAlso dsXML.Tables(sSplitTable(0)).Rows.Count > 0 AndAlso dsXML.Tables(sSplitTable(0)).Columns.Contains(sSplitTable(1)) Then
                    dr.Item("TABLE_XML") = sSplitTable(0)
                    dr.Item("FIELD_XML") = sSplitTable(1)
                Else
                    ' An unresolvable source is skipped silently, and its target mapping is then
                    ' not evaluated at all.
                    bOk = False
                End If
            End If

            ' Target side: FELD_WFP holds a control name, or an HRD_ column name, that decides the
            ' target table and column.
            If bOk Then

                'NACH WFP ZUORDNEN
                Select Case dt.Rows(i).Item("FELD_WFP").ToString
                    ' Each known control name maps to one fixed column of one target table. The
                    ' same column name, such as FREITEXT1 or ID_T_RELTABLE1, occurs under several
                    ' tables, so TABLE_WFP and FIELD_WFP only identify a target when read
                    ' together.
                    Case "uctName"
                        dr.Item("FIELD_WFP") = "NAME"
                        dr.Item("TABLE_WFP") = "HAB_KOPF"
                    Case "ucdDU"
                        dr.Item("FIELD_WFP") = "DATUM_DU"
                        dr.Item("TABLE_WFP") = "HAB_KOPF"
                    Case "ucdHab"
                        dr.Item("FIELD_WFP") = "DATUM_HAB"
                        dr.Item("TABLE_WFP") = "HAB_KOPF"
                    Case "uchFWJ"
                        dr.Item("FIELD_WFP") = "ID_T_FWJ"
                        dr.Item("TABLE_WFP") = "HAB_KOPF"
                    Case "ucrBemerkungIntern"
                        dr.Item("FIELD_WFP") = "BEMERKUNG_INTERN"
                        dr.Item("TABLE_WFP") = "HAB_KOPF"
                    ' From here on the header defaults go to HAB_KOPF_DEF. Every Los name further
                    ' down, other than uctLosNr and ucdLos, has a counterpart in this group with
                    ' the same column, and the Los check below relies on that when it moves rows
                    ' here.
                    Case "uchWaldbesitzer"
                        dr.Item("FIELD_WFP") = "ID_ADR_WB"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucrBemerkung"
                        dr.Item("FIELD_WFP") = "BEMERKUNG"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchZugangsart"
                        dr.Item("FIELD_WFP") = "ID_T_ZUGANGSART"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchLieferartVk"
                        dr.Item("FIELD_WFP") = "ID_T_LIEFERART_VK"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchLieferartEk"
                        dr.Item("FIELD_WFP") = "ID_T_LIEFERART_EK"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchEinschlagsart"
                        dr.Item("FIELD_WFP") = "ID_T_EINSCHLAGSART"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchRueckeart"
                        dr.Item("FIELD_WFP") = "ID_T_RUECKEART"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchAbfuhr"
                        dr.Item("FIELD_WFP") = "ID_T_ABFUHR"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uctLagerort"
                        dr.Item("FIELD_WFP") = "LAGERORT"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchProjekt"
                        dr.Item("FIELD_WFP") = "ID_T_PROJEKT"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchObjekt"
                        dr.Item("FIELD_WFP") = "ID_T_OBJEKT"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uctAbfOrtName"
                        dr.Item("FIELD_WFP") = "ABFRACHTUNGS_ORT"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchRelTable1"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE1"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchRelTable2"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE2"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchRelTable3"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE3"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchRelTable4"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE4"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uchRelTable5"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE5"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucdFreiDatum1"
                        dr.Item("FIELD_WFP") = "FREIDATUM1"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucdFreiDatum2"
                        dr.Item("FIELD_WFP") = "FREIDATUM2"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucdFreiDatum3"
                        dr.Item("FIELD_WFP") = "FREIDATUM3"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucdFreiDatum4"
                        dr.Item("FIELD_WFP") = "FREIDATUM4"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucdFreiDatum5"
                        dr.Item("FIELD_WFP") = "FREIDATUM5"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uctFreiText1"
                        dr.Item("FIELD_WFP") = "FREITEXT1"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uctFreiText2"
                        dr.Item("FIELD_WFP") = "FREITEXT2"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uctFreiText3"
                        dr.Item("FIELD_WFP") = "FREITEXT3"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uctFreiText4"
                        dr.Item("FIELD_WFP") = "FREITEXT4"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uctFreiText5"
                        dr.Item("FIELD_WFP") = "FREITEXT5"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucnFreiNum1"
                        dr.Item("FIELD_WFP") = "FREINUM1"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucnFreiNum2"
                        dr.Item("FIELD_WFP") = "FREINUM2"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucnFreiNum3"
                        dr.Item("FIELD_WFP") = "FREINUM3"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucnFreiNum4"
                        dr.Item("FIELD_WFP") = "FREINUM4"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "ucnFreiNum5"
                        dr.Item("FIELD_WFP") = "FREINUM5"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uccFreiBit1"
                        dr.Item("FIELD_WFP") = "FREIBIT1"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uccFreiBit2"
                        dr.Item("FIELD_WFP") = "FREIBIT2"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uccFreiBit3"
                        dr.Item("FIELD_WFP") = "FREIBIT3"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uccFreiBit4"
                        dr.Item("FIELD_WFP") = "FREIBIT4"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    Case "uccFreiBit5"
                        dr.Item("FIELD_WFP") = "FREIBIT5"
                        dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                    ' Los targets. uctLosNr and ucdLos always stay in HAB_LOS_KOPF. All other Los
                    ' names stay there only if the HAB_LOS model lists them; otherwise the Los
                    ' check moves them to HAB_KOPF_DEF with the same column.
                    Case "uctLosNr"
                        dr.Item("FIELD_WFP") = "LOSNR"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucdLos"
                        dr.Item("FIELD_WFP") = "DATUM_LOS"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchWaldbesitzerLos"
                        dr.Item("FIELD_WFP") = "ID_ADR_WB"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uctLagerortLos"
                        dr.Item("FIELD_WFP") = "LAGERORT"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchProjektLos"
                        dr.Item("FIELD_WFP") = "ID_T_PROJEKT"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchObjektLos"
                        dr.Item("FIELD_WFP") = "ID_T_OBJEKT"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uctAbfOrtNameLos"
                        dr.Item("FIELD_WFP") = "ABFRACHTUNGS_ORT"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucrBemerkungLos"
                        dr.Item("FIELD_WFP") = "BEMERKUNG"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchZugangsartLos"
                        dr.Item("FIELD_WFP") = "ID_T_ZUGANGSART"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchLieferartVkLos"
                        dr.Item("FIELD_WFP") = "ID_T_LIEFERART_VK"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchLieferartEkLos"
                        dr.Item("FIELD_WFP") = "ID_T_LIEFERART_EK"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchEinschlagsartLos"
                        dr.Item("FIELD_WFP") = "ID_T_EINSCHLAGSART"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchRueckeartLos"
                        dr.Item("FIELD_WFP") = "ID_T_RUECKEART"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchAbfuhrLos"
                        dr.Item("FIELD_WFP") = "ID_T_ABFUHR"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchRelTable1Los"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE1"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchRelTable2Los"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE2"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchRelTable3Los"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE3"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchRelTable4Los"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE4"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uchRelTable5Los"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE5"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucdFreiDatum1Los"
                        dr.Item("FIELD_WFP") = "FREIDATUM1"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucdFreiDatum2Los"
                        dr.Item("FIELD_WFP") = "FREIDATUM2"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucdFreiDatum3Los"
                        dr.Item("FIELD_WFP") = "FREIDATUM3"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucdFreiDatum4Los"
                        dr.Item("FIELD_WFP") = "FREIDATUM4"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucdFreiDatum5Los"
                        dr.Item("FIELD_WFP") = "FREIDATUM5"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uctFreiText1Los"
                        dr.Item("FIELD_WFP") = "FREITEXT1"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uctFreiText2Los"
                        dr.Item("FIELD_WFP") = "FREITEXT2"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uctFreiText3Los"
                        dr.Item("FIELD_WFP") = "FREITEXT3"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uctFreiText4Los"
                        dr.Item("FIELD_WFP") = "FREITEXT4"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uctFreiText5Los"
                        dr.Item("FIELD_WFP") = "FREITEXT5"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucnFreiNum1Los"
                        dr.Item("FIELD_WFP") = "FREINUM1"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucnFreiNum2Los"
                        dr.Item("FIELD_WFP") = "FREINUM2"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucnFreiNum3Los"
                        dr.Item("FIELD_WFP") = "FREINUM3"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucnFreiNum4Los"
                        dr.Item("FIELD_WFP") = "FREINUM4"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "ucnFreiNum5Los"
                        dr.Item("FIELD_WFP") = "FREINUM5"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uccFreiBit1Los"
                        dr.Item("FIELD_WFP") = "FREIBIT1"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uccFreiBit2Los"
                        dr.Item("FIELD_WFP") = "FREIBIT2"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uccFreiBit3Los"
                        dr.Item("FIELD_WFP") = "FREIBIT3"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uccFreiBit4Los"
                        dr.Item("FIELD_WFP") = "FREIBIT4"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    Case "uccFreiBit5Los"
                        dr.Item("FIELD_WFP") = "FREIBIT5"
                        dr.Item("TABLE_WFP") = "HAB_LOS_KOPF"
                    ' Pile fields go to POLTER, whether or not their control names end in Pol or
                    ' Polter.
                    Case "uctNummerPol"
                        dr.Item("FIELD_WFP") = "NUMMER"
                        dr.Item("TABLE_WFP") = "POLTER"
                    Case "ucdPolter"
                        dr.Item("FIELD_WFP") = "DATUM_POLTER"
                        dr.Item("TABLE_WFP") = "POLTER"
                    Case "ucrLagerPlatz"
                        dr.Item("FIELD_WFP") = "LAGERPLATZ"
                        dr.Item("TABLE_WFP") = "POLTER"
                    Case "uchAbfuhrstatus"
                        dr.Item("FIELD_WFP") = "ID_T_ABFUHRSTATUS"
                        dr.Item("TABLE_WFP") = "POLTER"
                    Case "ucRTFBemerkungPol"
                        dr.Item("FIELD_WFP") = "BEMERKUNG"
                        dr.Item("TABLE_WFP") = "POLTER"
                    Case "ucRTFBemPolExtern"
                        dr.Item("FIELD_WFP") = "BEMERKUNG_EXTERN"
                        dr.Item("TABLE_WFP") = "POLTER"
                    Case "uchWegeZustand"
                        dr.Item("FIELD_WFP") = "ID_T_WEGEZUSTAND"
                        dr.Item("TABLE_WFP") = "POLTER"
                    Case "uccHolzschutz"
                        dr.Item("FIELD_WFP") = "IST_HOLZSCHUTZ"
                        dr.Item("TABLE_WFP") = "POLTER"
                    Case "ucnNL_PID"
                        dr.Item("FIELD_WFP") = "NL_POLTER_ID"
                        dr.Item("TABLE_WFP") = "POLTER"
                    ' POLTER_FREE offers ten relation columns, against five for the other tables,
                    ' and FREICHECK columns where the header tables use FREIBIT.
                    Case "uchRelTable1Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE1"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable2Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE2"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable3Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE3"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable4Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE4"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable5Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE5"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable6Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE6"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable7Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE7"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable8Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE8"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable9Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE9"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uchRelTable10Polter"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE10"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucdFreiDatum1Polter"
                        dr.Item("FIELD_WFP") = "FREIDATUM1"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucdFreiDatum2Polter"
                        dr.Item("FIELD_WFP") = "FREIDATUM2"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucdFreiDatum3Polter"
                        dr.Item("FIELD_WFP") = "FREIDATUM3"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucdFreiDatum4Polter"
                        dr.Item("FIELD_WFP") = "FREIDATUM4"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucdFreiDatum5Polter"
                        dr.Item("FIELD_WFP") = "FREIDATUM5"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uctFreiText1Polter"
                        dr.Item("FIELD_WFP") = "FREITEXT1"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uctFreiText2Polter"
                        dr.Item("FIELD_WFP") = "FREITEXT2"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uctFreiText3Polter"
                        dr.Item("FIELD_WFP") = "FREITEXT3"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uctFreiText4Polter"
                        dr.Item("FIELD_WFP") = "FREITEXT4"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uctFreiText5Polter"
                        dr.Item("FIELD_WFP") = "FREITEXT5"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucnFreiNum1Polter"
                        dr.Item("FIELD_WFP") = "FREINUM1"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucnFreiNum2Polter"
                        dr.Item("FIELD_WFP") = "FREINUM2"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucnFreiNum3Polter"
                        dr.Item("FIELD_WFP") = "FREINUM3"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucnFreiNum4Polter"
                        dr.Item("FIELD_WFP") = "FREINUM4"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "ucnFreiNum5Polter"
                        dr.Item("FIELD_WFP") = "FREINUM5"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uccFreiCheck1Polter"
                        dr.Item("FIELD_WFP") = "FREICHECK1"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uccFreiCheck2Polter"
                        dr.Item("FIELD_WFP") = "FREICHECK2"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uccFreiCheck3Polter"
                        dr.Item("FIELD_WFP") = "FREICHECK3"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uccFreiCheck4Polter"
                        dr.Item("FIELD_WFP") = "FREICHECK4"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    Case "uccFreiCheck5Polter"
                        dr.Item("FIELD_WFP") = "FREICHECK5"
                        dr.Item("TABLE_WFP") = "POLTER_FREE"
                    ' Fields of the HAB table itself. uchHabArt maps ID_T_HABART as an ordinary
                    ' column, separate from the HAB.ID_T_HABART model row that was read into
                    ' _ID_T_HABART above.
                    Case "uchHabArt"
                        dr.Item("FIELD_WFP") = "ID_T_HABART"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchBetriebsNrHab"
                        dr.Item("FIELD_WFP") = "ID_T_KLR_BETRIEBSNR"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchProjektHab"
                        dr.Item("FIELD_WFP") = "ID_T_KLR_PROJEKT"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchKostentragerHab"
                        dr.Item("FIELD_WFP") = "ID_T_KLR_KOSTENTRAEGER"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchErlossGruppeHab"
                        dr.Item("FIELD_WFP") = "ID_T_KLR_ERLOESGRUPPE"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchAuftrag"
                        dr.Item("FIELD_WFP") = "ID_AUFTRAG_KOPF"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchNA"
                        dr.Item("FIELD_WFP") = "ID_T_NA"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchKalamitat"
                        dr.Item("FIELD_WFP") = "ID_T_KALAMITAET"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchQuasator"
                        dr.Item("FIELD_WFP") = "ID_T_QUASATOR"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "uchFarbe"
                        dr.Item("FIELD_WFP") = "ID_T_FARBE"
                        dr.Item("TABLE_WFP") = "HAB"
                    Case "ucRTFBemerkungHab"
                        dr.Item("FIELD_WFP") = "BEMERKUNG"
                        dr.Item("TABLE_WFP") = "HAB"
                    ' HAB_ZUSATZ has relation, date, number and text fields 1 to 5 but no bit
                    ' fields. A name such as uccFreiBit1Hab therefore reaches Case Else and is
                    ' dropped.
                    Case "uchRelTable1Hab"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE1"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uchRelTable2Hab"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE2"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uchRelTable3Hab"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE3"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uchRelTable4Hab"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE4"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uchRelTable5Hab"
                        dr.Item("FIELD_WFP") = "ID_T_RELTABLE5"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucdFreiDatum1Hab"
                        dr.Item("FIELD_WFP") = "FREIDATUM1"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucdFreiDatum2Hab"
                        dr.Item("FIELD_WFP") = "FREIDATUM2"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucdFreiDatum3Hab"
                        dr.Item("FIELD_WFP") = "FREIDATUM3"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucdFreiDatum4Hab"
                        dr.Item("FIELD_WFP") = "FREIDATUM4"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucdFreiDatum5Hab"
                        dr.Item("FIELD_WFP") = "FREIDATUM5"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucnFreiNum1Hab"
                        dr.Item("FIELD_WFP") = "FREINUM1"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucnFreiNum2Hab"
                        dr.Item("FIELD_WFP") = "FREINUM2"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucnFreiNum3Hab"
                        dr.Item("FIELD_WFP") = "FREINUM3"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucnFreiNum4Hab"
                        dr.Item("FIELD_WFP") = "FREINUM4"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "ucnFreiNum5Hab"
                        dr.Item("FIELD_WFP") = "FREINUM5"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uctFreiText1Hab"
                        dr.Item("FIELD_WFP") = "FREITEXT1"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uctFreiText2Hab"
                        dr.Item("FIELD_WFP") = "FREITEXT2"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uctFreiText3Hab"
                        dr.Item("FIELD_WFP") = "FREITEXT3"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uctFreiText4Hab"
                        dr.Item("FIELD_WFP") = "FREITEXT4"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case "uctFreiText5Hab"
                        dr.Item("FIELD_WFP") = "FREITEXT5"
                        dr.Item("TABLE_WFP") = "HAB_ZUSATZ"
                    Case Else

                        ' Names not listed above are accepted only by prefix. Anything starting
                        ' with HRD_VRT, HRD_ADR or HRD_PRS passes through unchanged as a
                        ' HAB_RECH_DATA column, so new columns of that kind need no extra Case.
                        ' Mid returns the whole string when it is shorter than 7 characters, so
                        ' short names fail the test instead of throwing.
                        If Mid(dt.Rows(i).Item("FELD_WFP").ToString, 1, 7) = "HRD_VRT" Then
                            dr.Item("FIELD_WFP") = dt.Rows(i).Item("FELD_WFP").ToString
                            dr.Item("TABLE_WFP") = "HAB_RECH_DATA"
                        ElseIf Mid(dt.Rows(i).Item("FELD_WFP").ToString, 1, 7) = "HRD_ADR" Then
                            dr.Item("FIELD_WFP") = dt.Rows(i).Item("FELD_WFP").ToString
                            dr.Item("TABLE_WFP") = "HAB_RECH_DATA"
                        ElseIf Mid(dt.Rows(i).Item("FELD_WFP").ToString, 1, 7) = "HRD_PRS" Then
                            dr.Item("FIELD_WFP") = dt.Rows(i).Item("FELD_WFP").ToString
                            dr.Item("TABLE_WFP") = "HAB_RECH_DATA"
                        Else
                            ' Any other name is dropped, even when its source side was valid.
                            bOk = False
                        End If
                End Select

                ' This bOk is the result of the target mapping; the source check has already
                ' passed to get here.
                If bOk Then
                    ' Only Los targets get the extra check; rows for every other table are added
                    ' as mapped.
                    If dr.Item("TABLE_WFP") = "HAB_LOS_KOPF" Then
                        Select Case dt.Rows(i).Item("FELD_WFP").ToString
                            ' These two empty Cases keep lot number and lot date in HAB_LOS_KOPF
                            ' unconditionally.
                            Case "uctLosNr"
                            Case "ucdLos"
                            Case Else
                                bOk = False
                                ' Example: with MODEL uchProjekt;uctLagerort, uchProjektLos and
                                ' uctLagerortLos stay in HAB_LOS_KOPF. uchObjektLos finds no match
                                ' and is moved to HAB_KOPF_DEF with FIELD_WFP ID_T_OBJEKT.
                                For l As Integer = 0 To UBound(sLos)
                                    If sLos(l) & "Los" = dt.Rows(i).Item("FELD_WFP").ToString Then
                                        bOk = True
                                        Exit For
                                    End If
                                Next
                                ' The row is kept either way. bOk only decides the table here,
                                ' since it stays False only when no listed name matched.
                                If bOk = False Then
                                    dr.Item("TABLE_WFP") = "HAB_KOPF_DEF"
                                End If
                        End Select
                    End If
                    ' Rows are added in mapping order, and no duplicates are removed, so two
                    ' mappings to the same target both appear in dtFeld.
                    dtFeld.Rows.Add(dr)
                End If
            End If
        Next
        ' The mapping rows, including the rewritten PREISEINH entries, are not needed after the
        ' loop.
        dt = Nothing
        'TordeLin20211102 end

        Select Case ImportTyp
            ' IMPORTFHP reaches this point with 0 unless the model row set a harvest type, because
            ' the standard lookup at the top does not run for it.
            Case "IMPORTFHP"
                ' A harvest type from the model wins. Only without one is the row flagged
                ' IMP_JALVEVIA_WERKS used.
                If _ID_T_HABART = 0 Then
                    Dim dttmp As DataTable = C_Data.Table("SELECT ID FROM T_HABART WHERE ISNULL(UNZULASSIG,0)=0 AND IMP_JALVEVIA_WERKS = 1")
                    ' Exactly one flagged row is required; none or several leave _ID_T_HABART at 0
                    ' instead of picking one.
                    If dttmp.Rows.Count = 1 Then
                        _ID_T_HABART = CInt(dttmp.Rows(0)("ID"))
                    End If
                    dttmp = Nothing
                End If
            ' IMPORTWFP and IMPORTNG keep the value from the standard lookup or from the model
            ' row.
            Case "IMPORTWFP"
            Case "IMPORTNG"
        End Select
        'TordeLin20250717 end

    End Sub
    'TordeLin20211030 end

End Class
