' Backs the invoice header with four shared routines. One lists the header input fields with
' localized captions. One edits the article-column layout stored in RECH_KOPF.CONFIG_WAREN. One
' builds the next invoice number from the standard EINST_RECHNR format and its counter rows in
' EINST_RECHNR_NUM. One exports an ELDAT XML file produced by a stored procedure. GetRechName
' writes nothing itself: it returns the counter INSERT or UPDATE through pStrSqlUpd, so the
' counter only advances when the caller executes that statement.
Imports System.IO
Imports System.Security.Cryptography
Imports GalleZa.C_FormatGrid
Imports GalleZa.C_DataView
Imports GalleZa
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports Newtonsoft.Json

Imports ObneZo.History
Imports ObneZo.C_RechMain
Imports DevExpress.XtraReports.UI

Partial Public Class C_Rech

  ''' <summary>
  ''' Returns, in a fixed display order, two-element Object arrays of {localized caption, control
  ''' name}. A cancellation document (bolStornoBeleg True) leaves out the net date, net days, both
  ''' discount day/percent pairs, the price catalog and the currency, so callers cannot rely on a
  ''' fixed index per field.
  ''' </summary>
  Public Shared Function Eingabe_Feld(bolStornoBeleg As Boolean) As ArrayList
    ' All captions come from one lookup keyed by the text-number string, so every key read below
    ' must appear in this list, or the Collection indexer throws.
    Dim colTextNum As Collection = MidetorLocCore.C_Loc.LoadColString(0, "700,701,702,122,704,705,706,707,118,120," _
                                                                    & "841,842,843,845,846,847,848,849,850,851," _
                                                                    & "852,853,854,855,856,857,2808,2809,2810,2935,119,121,3312,294," _
                                                                    & "4784,4785,4786,4787,4788,4789,4790,4791,4792,4793,4794", "")
    Eingabe_Feld = New ArrayList

    Eingabe_Feld.Add(New Object() {colTextNum("700"), "uchRechnungsart"}
    )
    ' Payment-term and currency fields are dropped for cancellation documents, while dates,
    ' remarks and the free fields stay editable.
    If Not bolStornoBeleg Then
      Eingabe_Feld.Add(New Object() {colTextNum("701"), "ucdDatumNetto"}
      )
    End If
    Eingabe_Feld.Add(New Object() {colTextNum("702"), "ucdDatumLiefer"}
    )
    If Not bolStornoBeleg Then
      Eingabe_Feld.Add(New Object() {colTextNum("122"), "ucnNettoTage"}
      )
    End If
    Eingabe_Feld.Add(New Object() {colTextNum("705"), "uctFrembBelegNR"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("706"), "ucrBemerkungExtern"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("707"), "ucrBemerkungIntern"}
    )
    If Not bolStornoBeleg Then
      Eingabe_Feld.Add(New Object() {colTextNum("118"), "ucnSkontoTage1"}
      )
      Eingabe_Feld.Add(New Object() {colTextNum("119"), "ucnSkonto1"}
      )
      Eingabe_Feld.Add(New Object() {colTextNum("120"), "ucnSkontoTage2"}
      )
      Eingabe_Feld.Add(New Object() {colTextNum("121"), "ucnSkonto2"}
      )

      Eingabe_Feld.Add(New Object() {colTextNum("842"), "uchKatPreise"}
      )
    End If
    Eingabe_Feld.Add(New Object() {colTextNum("843"), "ucdLeistBring"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("845"), "ucdFreiDatum1"} '845=Freies Datum
    )
    Eingabe_Feld.Add(New Object() {colTextNum("846"), "ucdFreiDatum2"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("847"), "ucdFreiDatum3"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4784"), "ucdFreiDatum4"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4785"), "ucdFreiDatum5"}
    )

    Eingabe_Feld.Add(New Object() {colTextNum("848"), "uctFreiText1"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("849"), "uctFreiText2"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("850"), "uctFreiText3"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4786"), "uctFreiText4"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4787"), "uctFreiText5"}
    )

    Eingabe_Feld.Add(New Object() {colTextNum("851"), "ucnFreiNum1"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("852"), "ucnFreiNum2"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("853"), "ucnFreiNum3"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4789"), "ucnFreiNum4"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4790"), "ucnFreiNum5"}
    )

    Eingabe_Feld.Add(New Object() {colTextNum("854"), "uchRelTable1"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("855"), "uchRelTable2"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("856"), "uchRelTable3"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4791"), "uchRelTable4"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4792"), "uchRelTable5"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("857"), "uchLieferart"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("2808"), "uccFreiCheck1"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("2809"), "uccFreiCheck2"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("2810"), "uccFreiCheck3"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4793"), "uccFreiCheck4"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("4794"), "uccFreiCheck5"}
    )
    Eingabe_Feld.Add(New Object() {colTextNum("2935"), "uctVerwendungszweck"}
    )

    Eingabe_Feld.Add(New Object() {colTextNum("294"), "uchLanguage"}
    )
    If Not bolStornoBeleg Then
      Eingabe_Feld.Add(New Object() {colTextNum("3312"), "uchWahrung"}
      )
    End If

  End Function


  ''' <summary>
  ''' Lets the user pick the article columns for one invoice header. CONFIG_WAREN has the form
  ''' "ids|a|b", where the first segment is semicolon-separated column IDs and the other segments
  ''' are carried through unchanged. Returns True when a standard layout was applied or a non-empty
  ''' selection was saved. The ByRef id is only read.
  ''' </summary>
  Public Shared Function ArtikelSpalte(ByRef pIdRechKopfByRef As Integer, pKatTyp As String, pAddCaption As String) As Boolean
    Dim bolOK As Boolean = False
    Dim strConfig As String = ""
    ' Rows(0) assumes the header exists; an unknown ID throws here.
    strConfig = DorlaVex.C_Data.Table("SELECT CONFIG_WAREN FROM RECH_KOPF WHERE ID  = " & pIdRechKopfByRef).Rows(0).Item(0).ToString

    ' AndAlso means ArtikelSpalte_SetStandart runs only for an empty config. If it fails, the
    ' dialog below opens with the default layout.
    If strConfig = "" AndAlso ArtikelSpalte_SetStandart(pIdRechKopfByRef) Then                       ' Config used?
      bolOK = True
    Else
      'get form spalten zuordnung
      If strConfig = "" Then
        ' Fallback layout: columns 105 and 103, with the two trailing segments set to 0.
        strConfig = "105;103|0|0"
      End If

      Dim strTabArt As String = "RECHFADOC"      'Rechnung allgemein
      Dim strArrConf() As String = Split(strConfig, "|")
      Dim tModule_Column As CalbeTra.ModuleConfig = MidetorNGgen.C_Gen.FillModuleColumns(strTabArt, "")
      Dim strArrCol() As String = Split(strArrConf(0), ";")
      Dim arrColIds As New ArrayList
      For i As Integer = 0 To UBound(strArrCol)
        ' Every ID segment must be numeric; Convert.ToInt32 throws on anything else, including an
        ' empty segment such as a trailing ";".
        arrColIds.Add(Convert.ToInt32(strArrCol(i)))
      Next

      Dim frmSCo As New CalneRio.F_ColumnSelect
      ' The saved string is rebuilt from arrColIds after Run, so the chosen columns are read back
      ' from the same list that was passed in.
      If frmSCo.Run(strTabArt, arrColIds, tModule_Column, pAddCaption, "") Then
        strArrConf(0) = ""
        For i As Integer = 0 To arrColIds.Count - 1
          ' Joins the IDs with ";", for example {105, 103, 110} gives "105;103;110".
          strArrConf(0) = strArrConf(0) & IIf(strArrConf(0) = "", "", ";") & arrColIds(i)
        Next

        ' An empty selection is not written and the method returns False.
        If Not strArrConf(0) = "" Then
          ' Join puts the untouched trailing segments back, and single quotes are doubled for the
          ' SQL literal.
          DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET CONFIG_WAREN = '" & Replace(Join(strArrConf, "|"), "'", "''") & "'  WHERE ID  = " & pIdRechKopfByRef)
          bolOK = True
        End If
      End If
      ' The dialog is disposed whether or not the user confirmed.
      frmSCo.Dispose()
    End If
    Return bolOK
  End Function

  ' *******************************************************************************************
  ' *******************************************************************************************
  ' *******************************************************************************************
  Public Shared Function GetRechName(pIdRechKopf As Integer, ByRef pStrSqlUpd As String) As String
    ' Sequence Number aufgrund Einstellungen ermitteln
    Dim dt_ As DataTable
    ' Works in stages: it expands the date and ACL placeholders of the format, finds the highest
    ' counter for the current period, then increments until the number is unused. It returns the
    ' number, or "ERR" when the digit field overflows.
    Dim strFormat As String
    Dim strAcl As String
    Dim dteRechDatum As Date
    Dim lngIdEinstRechnr As Integer

    ' Cleared first so that an early "ERR" return leaves no stale statement for the caller.
    pStrSqlUpd = ""
    ' The INNER JOIN needs a standard numbering setting for the header's address catalog. Without
    ' one, no row comes back and Rows(0) throws.
    dt_ = DorlaVex.C_Data.Table("SELECT RECH_KOPF.DATUM_RECH,ACL.VERM_BEZEICH,EINST_RECHNR.FORMATNR,RECH_KOPF.ID_T_KAT_ADRESS," _
                               & "EINST_RECHNR.ID AS ID_EINST_RECHNR" _
                               & " FROM RECH_KOPF" _
                               & " INNER JOIN EINST_RECHNR ON EINST_RECHNR.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS" _
                               & " AND EINST_RECHNR.STANDART = 1" _
                               & " LEFT JOIN ACL ON ACL.ID = RECH_KOPF.ID_ACL" _
                               & " WHERE RECH_KOPF.ID = " & pIdRechKopf)
    dteRechDatum = dt_.Rows(0).Item("DATUM_RECH")
    strFormat = dt_.Rows(0).Item("FORMATNR").ToString
    strAcl = dt_.Rows(0).Item("VERM_BEZEICH").ToString
    ' Prefixing "0" turns an empty value into 0 before the implicit Integer conversion, for
    ' example "0" & "12" gives 12.
    lngIdEinstRechnr = "0" & dt_.Rows(0).Item("ID_EINST_RECHNR").ToString
    dt_ = Nothing

    ' Upper-case tokens take their values from the invoice date and lower-case tokens from today.
    ' InStr compares case-sensitively here. YY is only looked for when YYYY is absent, so the
    ' four-letter token is not matched twice.
    Dim lngPosYYYY As Integer = InStr(strFormat, "YYYY")
    Dim lngPosYY As Integer = IIf(lngPosYYYY = 0, InStr(strFormat, "YY"), 0)
    Dim lngPoszyyyy As Integer = InStr(strFormat, "yyyy")
    Dim lngPoszyy As Integer = IIf(lngPoszyyyy = 0, InStr(strFormat, "yy"), 0)
    Dim lngPosMM As Integer = InStr(strFormat, "MM")
    Dim lngPoszmm As Integer = InStr(strFormat, "mm")
    Dim lngPosDD As Integer = InStr(strFormat, "DD")
    Dim lngPoszdd As Integer = InStr(strFormat, "dd")

    ' All positions were taken from the unmodified format. They stay valid because each date
    ' replacement has the same length as its token: 4 digits for YYYY, 2 for the others.
    If lngPosYYYY Then
      strFormat = Left(strFormat, lngPosYYYY - 1) &                      ' vorne
          dteRechDatum.Year &                      ' einsetzen value
            Mid(strFormat, lngPosYYYY + 4)                                ' hinten
    End If

    If lngPosYY Then
      strFormat = Left(strFormat, lngPosYY - 1) &                      ' vorne
          Right(dteRechDatum.Year.ToString, 2) &                      ' einsetzen value
            Mid(strFormat, lngPosYY + 2)                                ' hinten
    End If

    If lngPoszyyyy Then
      strFormat = Left(strFormat, lngPoszyyyy - 1) &                      ' vorne
          Today.Year &                      ' einsetzen value
            Mid(strFormat, lngPoszyyyy + 4)                                ' hinten
    End If

    If lngPoszyy Then
      strFormat = Left(strFormat, lngPoszyy - 1) &                      ' vorne
          Right(Today.Year.ToString, 2) &                      ' einsetzen value
            Mid(strFormat, lngPoszyy + 2)                                ' hinten
    End If

    ' Months and days are zero-padded to two digits, so month 3 becomes "03".
    If lngPosMM Then
      strFormat = Left(strFormat, lngPosMM - 1) &                      ' vorne
          Right("00" & dteRechDatum.Month.ToString, 2) &                      ' einsetzen value
            Mid(strFormat, lngPosMM + 2)                                ' hinten
    End If

    If lngPoszmm Then
      strFormat = Left(strFormat, lngPoszmm - 1) &                      ' vorne
          Right("00" & Today.Month.ToString, 2) &                      ' einsetzen value
            Mid(strFormat, lngPoszmm + 2)                                ' hinten
    End If

    If lngPosDD Then
      strFormat = Left(strFormat, lngPosDD - 1) &                      ' vorne
          Right("00" & dteRechDatum.Day.ToString, 2) &                      ' einsetzen value
            Mid(strFormat, lngPosDD + 2)                                ' hinten
    End If

    If lngPoszdd Then
      strFormat = Left(strFormat, lngPoszdd - 1) &                      ' vorne
          Right("00" & Today.Day.ToString, 2) &                      ' einsetzen value
            Mid(strFormat, lngPoszdd + 2)                                ' hinten
    End If

    ' ACL is located after the date replacements because the ACL name can change the string
    ' length, which would shift the earlier positions.
    Dim lngPosAcl As Integer = InStr(strFormat, "ACL")
    If lngPosAcl Then
      strFormat = Left(strFormat, lngPosAcl - 1) &                      ' vorne
          strAcl &                      ' einsetzen value
            Mid(strFormat, lngPosAcl + 3)                                ' hinten
    End If

    ' The running number goes either into a run of X characters, zero-padded to the run's width,
    ' or into NUM unpadded. For "RE-XXXX", lngPosX is 4 and the loop leaves lngAnzahlX at 7, the
    ' last X, so the width is 7 - 4 + 1 = 4.
    Dim lngPosNum As Integer = InStr(strFormat, "NUM")
    Dim lngPosX As Integer = InStr(strFormat, "X")
    Dim lngAnzahlX As Integer = -1
    If lngPosX Then
      For i As Integer = lngPosX To Len(strFormat)
        If Mid(strFormat, i, 1) = "X" Then
          lngAnzahlX = i
        Else
          Exit For
        End If
      Next
    End If

    Dim lngLastNummer As Integer = 0
    ' Takes the highest LAST_NUMMER over every standard setting that shares this FORMATNR, limited
    ' to the period columns the format uses. A new year, month or day in the format therefore
    ' starts a fresh counter. MAX yields one NULL row when nothing matches, which keeps
    ' lngLastNummer at 0.
    dt_ = DorlaVex.C_Data.Table("SELECT MAX(EINST_RECHNR_NUM.LAST_NUMMER) AS LAST_NUMMER" _
                               & " FROM EINST_RECHNR" _
                               & " INNER JOIN EINST_RECHNR_NUM ON EINST_RECHNR_NUM.ID_EINST_RECHNR = EINST_RECHNR.ID" _
                               & " INNER JOIN EINST_RECHNR A ON EINST_RECHNR.FORMATNR = A.FORMATNR AND A.ID = " & lngIdEinstRechnr _
                               & " WHERE EINST_RECHNR.STANDART = 1" _
                               & IIf(lngPosYYYY = 0, "", " AND EINST_RECHNR_NUM.B_YYYY = " & dteRechDatum.Year) _
                               & IIf(lngPosYY = 0, "", " AND EINST_RECHNR_NUM.B_YY = " & Right(dteRechDatum.Year.ToString, 2)) _
                               & IIf(lngPoszyyyy = 0, "", " AND EINST_RECHNR_NUM.S_YYYY = " & Today.Year) _
                               & IIf(lngPoszyy = 0, "", " AND EINST_RECHNR_NUM.S_YY = " & Right(Today.Year.ToString, 2)) _
                               & IIf(lngPosMM = 0, "", " AND EINST_RECHNR_NUM.B_MM = " & dteRechDatum.Month.ToString) _
                               & IIf(lngPoszmm = 0, "", " AND EINST_RECHNR_NUM.S_MM = " & Today.Month.ToString) _
                               & IIf(lngPosDD = 0, "", " AND EINST_RECHNR_NUM.B_DD = " & dteRechDatum.Day.ToString) _
                               & IIf(lngPoszdd = 0, "", " AND EINST_RECHNR_NUM.S_DD = " & Today.Day.ToString) _
                               & IIf(lngPosAcl = 0, "", " AND EINST_RECHNR_NUM.ACL = '" & Replace(strAcl, "'", "''") & "'"))

    If dt_.Rows.Count > 0 Then
      If Not IsDBNull(dt_.Rows(0).Item("LAST_NUMMER")) Then
        lngLastNummer = dt_.Rows(0).Item("LAST_NUMMER")
      End If
    End If

    dt_ = Nothing
    ' Record identifizieren für UPDATE or INSERT
    ' Anpassung 27.4.18
    Dim lngIdSeqNumber As Integer = 0

    ' Looks for this setting's own counter row for the same period, to choose between UPDATE and
    ' INSERT further down.
    dt_ = DorlaVex.C_Data.Table("SELECT ID FROM EINST_RECHNR_NUM" _
                               & " WHERE ID_EINST_RECHNR = " & lngIdEinstRechnr _
                               & IIf(lngPosYYYY = 0, "", " AND B_YYYY = " & dteRechDatum.Year) _
                               & IIf(lngPosYY = 0, "", " AND B_YY = " & Right(dteRechDatum.Year.ToString, 2)) _
                               & IIf(lngPoszyyyy = 0, "", " AND S_YYYY = " & Today.Year) _
                               & IIf(lngPoszyy = 0, "", " AND S_YY = " & Right(Today.Year.ToString, 2)) _
                               & IIf(lngPosMM = 0, "", " AND B_MM = " & dteRechDatum.Month.ToString) _
                               & IIf(lngPoszmm = 0, "", " AND S_MM = " & Today.Month.ToString) _
                               & IIf(lngPosDD = 0, "", " AND B_DD = " & dteRechDatum.Day.ToString) _
                               & IIf(lngPoszdd = 0, "", " AND S_DD = " & Today.Day.ToString) _
                               & IIf(lngPosAcl = 0, "", " AND ACL = '" & Replace(strAcl, "'", "''") & "'"))

    If dt_.Rows.Count > 0 Then
      lngIdSeqNumber = dt_.Rows(0).Item("ID")
    End If
    dt_ = Nothing

    Dim strNewRechNr As String = ""
    ' Keeps incrementing until no header whose standard setting shares this format already carries
    ' the candidate number, which skips numbers that were entered by hand.
    Do
      lngLastNummer = lngLastNummer + 1
      If lngAnzahlX <> -1 Then
        ' Overflow test: when the last width digits are all zero, the number no longer fits. With
        ' width 4, 10000 ends in "0000", so FE-RE-16 is shown and "ERR" is returned.
        If Right(lngLastNummer.ToString, lngAnzahlX - lngPosX + 1) = StrDup(lngAnzahlX - lngPosX + 1, "0") Then
          LanviVo.C_MssgBox.Meldung("FE-RE-16", LanviVo.ucMssgBoxTyp.Critical, "", "")
          Return "ERR"
        Else
          ' Pads on the left and keeps the last width digits, for example 7 in "RE-XXXX" gives
          ' "RE-0007".
          strNewRechNr = Left(strFormat, lngPosX - 1) &
          Right(StrDup(lngAnzahlX - lngPosX + 1, "0") & lngLastNummer, lngAnzahlX - lngPosX + 1) &
          Mid(strFormat, lngAnzahlX + 1)
        End If
      ElseIf lngPosNum Then
        ' NUM takes the number as is, for example "R-NUM" with 15 gives "R-15".
        strNewRechNr = Left(strFormat, lngPosNum - 1) & lngLastNummer & Mid(strFormat, lngPosNum + 3)
      End If

    Loop While DorlaVex.C_Data.Table("SELECT RECH_KOPF.ID FROM RECH_KOPF" _
                                     & " INNER JOIN EINST_RECHNR A ON A.ID = " & lngIdEinstRechnr _
                               & " INNER JOIN EINST_RECHNR ON EINST_RECHNR.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS" _
                               & " AND EINST_RECHNR.STANDART = 1" _
                               & " AND EINST_RECHNR.FORMATNR = A.FORMATNR" _
                               & " WHERE RECH_KOPF.NUMMER = '" & Replace(strNewRechNr, "'", "''") & "'").Rows.Count <> 0

    ' The period columns the format does not use are stored as NULL. The lookups above filter only
    ' on the columns the format does use.
    If lngIdSeqNumber = 0 Then
      pStrSqlUpd = "INSERT INTO EINST_RECHNR_NUM (ID_EINST_RECHNR,LAST_NUMMER,B_YYYY,B_YY,S_YYYY,S_YY,B_MM,S_MM,B_DD,S_DD,ACL)" _
                      & " VALUES (" & lngIdEinstRechnr & "," & lngLastNummer & "," _
                      & IIf(lngPosYYYY = 0, "NULL", dteRechDatum.Year) & "," _
                      & IIf(lngPosYY = 0, "NULL", Right(dteRechDatum.Year.ToString, 2)) & "," _
                      & IIf(lngPoszyyyy = 0, "NULL", Today.Year) & "," _
                      & IIf(lngPoszyy = 0, "NULL", Right(Today.Year.ToString, 2)) & "," _
                      & IIf(lngPosMM = 0, "NULL", dteRechDatum.Month.ToString) & "," _
                      & IIf(lngPoszmm = 0, "NULL", Today.Month.ToString) & "," _
                      & IIf(lngPosDD = 0, "NULL", dteRechDatum.Day.ToString) & "," _
                      & IIf(lngPoszdd = 0, "NULL", Today.Day.ToString) & "," _
                      & IIf(lngPosAcl = 0, "NULL", "'" & Replace(strAcl, "'", "''") & "'") & ")"
    Else
      ' Only LAST_NUMMER changes for an existing counter row. The statement is handed back, not
      ' executed.
      pStrSqlUpd = "UPDATE EINST_RECHNR_NUM SET LAST_NUMMER = " & lngLastNummer & " WHERE ID = " & lngIdSeqNumber
    End If

    GetRechName = strNewRechNr
  End Function

  ''' <summary>
  ''' Calls the stored procedure named by the SQLspRechELDAT option, with the header, user and ACL
  ''' IDs. It treats the first cell of the first row as XML and saves it under the Windows temp
  ''' path. Returns the file path, or "" after showing a message on any failure.
  ''' </summary>
  Public Shared Function CreateEldatFile(pIdRechKopf As Integer) As String
    Dim strCustomSql As String = LanviVo.C_Optionen.GetText("SQLspRechELDAT")
    ' An empty option falls back to the built-in procedure name.
    If strCustomSql = "" Then strCustomSql = "midetor_RECH_KOPF_ELDAT_SEL"

    Dim strXML As String = ""
    Try
      Dim arrPar As Microsoft.Data.SqlClient.SqlParameter() = {
          DorlaVex.C_Data.ParBindInt32("pID_RECH_KOPF", pIdRechKopf),
          DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
          DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)}
      Dim dt As DataTable = DorlaVex.C_Data.Table(strCustomSql, arrPar)

      If dt.Rows.Count > 0 AndAlso dt.Columns.Count > 0 Then
        ' A result with no rows or no columns leaves strXML empty, which makes the parse below
        ' fail and report FE-G1-14.
        strXML = dt.Rows(0).Item(0).ToString
      End If
      dt = Nothing

    Catch ex As Exception
      LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "SQL Cust Stored procedure [" & strCustomSql & "]" & vbCrLf &
                     ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
      Return ""
    End Try


    Dim strFilename As String = String.Format("RechEldat_{0}.xml", pIdRechKopf)

    Dim dt2 As DataTable = DorlaVex.C_Data.Table("SELECT RECH_KOPF.NUMMER FROM RECH_KOPF WHERE RECH_KOPF.ID = " & pIdRechKopf)
    ' The file name combines the invoice number with a timestamp to the second. Characters not
    ' allowed in file names are replaced with "_" before the path is built.
    strFilename = String.Format("ELDAT_{0}_{1}.xml", dt2.Rows(0).Item("NUMMER").ToString, DateTime.Now.ToString("yyyyMMdd_HHmmss"))
    dt2 = Nothing

    Dim strPath As String = Path.Combine(LanviVo.C_SharedData.WindowsTempPath, CalbeTra.c_format.replaceIlegallCharFilename(strFilename, "_"))

    Try
      ' Parsing checks that the procedure returned well-formed XML. XDocument.Save replaces any
      ' existing file with the same name.
      Dim xDoc = System.Xml.Linq.XDocument.Parse(strXML)
      xDoc.Save(strPath)
      Return strPath

    Catch ex As IOException
      ' IO failures get their own message with the path. Any other failure, including a parse
      ' error, falls through to FE-G1-14.
      LanviVo.C_MssgBox.Meldung("FE-GL-45{" & strPath & "}{" & ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")

    Catch ex As Exception
      LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "Eldat XML [" & strPath & "]" & vbCrLf &
                     ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")

    End Try
    ' Reached only after a caught save or parse error.
    Return ""
  End Function

End Class
