' Builds the table-source part of a SQL query, without the FROM keyword, for a named record type
' and a column id. Most types hand the work to GenGetFrom, and RECH hands it to
' C_Gen_Rech.GetFrom. The rest build their text here in one of three ways: a fixed base table plus
' an optional LEFT JOIN chosen by the id; a derived table that UNIONs one counting row per
' maintenance table; or a derived table listing the files in a per-user import folder. The base
' table or derived table always goes back through the ByRef argument. The returned text falls back
' to it only when the caller passes no FROM text of its own.
Namespace WfpNGgen
Partial Public Class C_GenOld


  ''' <summary>
  ''' pTyp picks the record type and pId the column whose join is needed. pStrFrom is the caller's
  ''' current FROM text, which may be empty. pBasicTableByRef receives the base table or derived
  ''' table. The return value is pStrFrom, or the base table when pStrFrom is empty, with this
  ''' call's join appended unless that text already contains it.
  ''' </summary>
  Public Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String

    Dim ClR As Boolean
    ' Holds at most one join per call, chosen by pId within the REPORT_ADDONS and OBJEKTTYPEN
    ' cases.
    Dim pJoin As String = ""
    ' Cleared first so that types which set no base table, such as FREIOBJEKTE, hand back an empty
    ' string rather than the caller's old value.
    pBasicTableByRef = ""

    ' The caller must pass the FROM text without its keyword. Breaking this only shows a message
    ' box; the method still carries on and builds its result.
    If Left(Trim(UCase(pStrFrom)), 4) = "FROM" Then
      MsgBox("Error In GetFrom")
    End If

    ' Uppercased so the case labels match whatever casing the caller uses.
    pTyp = UCase(pTyp)

    Select Case pTyp
      Case "LAGER"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "HOLZLAGER"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "SOLLSTUNDEN"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "FORD"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "LOSVO"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)


      Case "REPORT_ADDONS"
        pBasicTableByRef = "CUSTOM_RIBBON_ADDONS"
        Select Case pId
          Case 2
            pJoin = " LEFT JOIN CONTROLS  ON CONTROLS.ID = CUSTOM_RIBBON_ADDONS.ID_CONTROLS"
          Case 3
            ' Builds on the text for id 2, which adds the CONTROLS join, because the STRINGS join
            ' below refers to CONTROLS.ID_STRINGS. The return check then appends the STRINGS join
            ' after the CONTROLS join.
            pStrFrom = C_GenOld.GetFrom(pTyp, 2, pStrFrom)
            pJoin = " LEFT JOIN STRINGS  ON STRINGS.ID = CONTROLS.ID_STRINGS"
          Case 1
          Case 4
          Case 5
          Case 6

        End Select

      Case "BER_MEL"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "ANLIEFERUNG"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "TRANS_AUF"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "LIEFERSCHEIN"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "ANNAHMESCHEIN"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "CIM"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "KK"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "BM"

        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "PLAN_OBRINO"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "PLAN_FBW"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "EUDR"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "VERSAND_MAIL"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "TBL"
        ' Each list item supplies ID, Name (the caption) and Tag (the physical table name), and
        ' becomes one row: its ID, its caption and the row count of its table in AUSWAHL.
        Dim Tabellen As List(Of CalbeTra.MyList) = JaldeRio.C_SqlDataSource.GetTabele

        ' Sorting by caption fixes the UNION order. Items (3,"B",X) and (1,"A",Y) come out as "(
        ' SELECT 1 ... FROM Y UNION ALL  SELECT 3 ... FROM X ) T".
        Tabellen = (From x In Tabellen
                    Order By x.Name Select x).ToList

        ' The separator goes in only once strUnion is non-empty, so UNION ALL appears between rows
        ' and never before the first one.
        Dim strUnion = ""
        For I = 0 To Tabellen.Count - 1
          strUnion = strUnion &
              IIf(strUnion = "", "", " UNION ALL ") &
              " SELECT " & Tabellen(I).ID & " AS ID , '" & Replace(Tabellen(I).Name, "'", "''") & "' AS NAME , COUNT(ID) AS AUSWAHL FROM " & Tabellen(I).Tag
        Next

        pBasicTableByRef = "( " & strUnion & " ) T"

        Select Case pId
          Case 1, 2, 3
        End Select

      Case "SP_TBL"
        ' Loads localized captions by numeric key. Each SELECT below reads its caption with
        ' lngSp("key"), with quotes doubled and N for a Unicode literal.
        Dim lngSp As Collection = WfpLocCore.C_Loc.LoadColString(0, "873,874,2023,2024,2590,2773,2873,3498,4334,4335,4336,4337,4338,4339,4340,4341,4342,4343,4344", "")
        ' The IDs are fixed, not sequential: 19 sits between 10 and 11. Rows 12, 13 and 15 have no
        ' table behind them, so their AUSWAHL is NULL. Row 18 is added only when the
        ' INCOTERM_MATRIX app setting is True.
        pBasicTableByRef =
          "(SELECT 1 AS ID, N'" & Replace(lngSp("874"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_ERFASSART_ME UNION ALL" &
          " SELECT 2 AS ID, N'" & Replace(lngSp("4334"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_ERFASSART_RINDENKZ UNION ALL" &
          " SELECT 3 AS ID, N'" & Replace(lngSp("4335"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_ERFASSART_HS UNION ALL" &
          " SELECT 4 AS ID, N'" & Replace(lngSp("4344"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_HS_HA UNION ALL" &
          " SELECT 5 AS ID, N'" & Replace(lngSp("4336"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_HS_GKL UNION ALL" &
          " SELECT 6 AS ID, N'" & Replace(lngSp("4337"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_HS_STKL UNION ALL" &
          " SELECT 7 AS ID, N'" & Replace(lngSp("4338"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_PLZ_ORT UNION ALL" &
          " SELECT 8 AS ID, N'" & Replace(lngSp("4339"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_RINDENABZUG UNION ALL" &
          " SELECT 9 AS ID, N'" & Replace(lngSp("873"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_UFAKT UNION ALL" &
          " SELECT 10 AS ID, N'" & Replace(lngSp("4340"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_UFAKT_MWH UNION ALL" &
          " SELECT 19 AS ID, N'" & Replace(lngSp("4341"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_UFAKT_TRANSP UNION ALL " &
          " SELECT 11 AS ID, N'" & Replace(lngSp("4342"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_LAENGENSORTE UNION ALL" &
          " SELECT 12 AS ID, N'" & Replace(lngSp("2023"), "'", "''") & "' AS NAME, NULL AS AUSWAHL UNION ALL " &
          " SELECT 13 AS ID, N'" & Replace(lngSp("2024"), "'", "''") & "' AS NAME, NULL AS AUSWAHL UNION ALL " &
          " SELECT 14 AS ID, N'" & Replace(lngSp("2590"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_T_KAT_ADRESS_JALVEVIA_ADRESS UNION ALL " &
          " SELECT 15 AS ID, N'" & Replace(lngSp("2773"), "'", "''") & "' AS NAME, NULL AS AUSWAHL UNION ALL " &
          " SELECT 16 AS ID, N'" & Replace(lngSp("2873"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_TRANSPORTMITTEL_HOLZART_MENGE UNION ALL " &
          " SELECT 17 AS ID, N'" & Replace(lngSp("4343"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_KURS_WAEHRUNG" &
          IIf(LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX"),
          " UNION ALL SELECT 18 AS ID, N'" & Replace(lngSp("3498"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_LIEFERART_KAT_ADRESS_INC_MATRIX", "") &
          ") T "

      ' Same UNION-building pattern as TBL, but over the list from GetTabelePlanung_FBW.
      Case "TBL_FBW" ' Plaung Foerderband
        Dim Tabellen As List(Of CalbeTra.MyList) = JaldeRio.C_SqlDataSource.GetTabelePlanung_FBW

        Tabellen = (From x In Tabellen
                    Order By x.Name Select x).ToList

        Dim strUnion = ""
        For I = 0 To Tabellen.Count - 1
          strUnion = strUnion &
              IIf(strUnion = "", "", " UNION ALL ") &
              " SELECT " & Tabellen(I).ID & " AS ID , '" & Replace(Tabellen(I).Name, "'", "''") & "' AS NAME , COUNT(ID) AS AUSWAHL FROM " & Tabellen(I).Tag
        Next

        pBasicTableByRef = "( " & strUnion & " ) T"

      ' Same pattern as TBL, but over the list from GetTabelePlanung_OBRINO.
      Case "TBL_OBRINO" ' Plaung Foerdermittel
        Dim Tabellen As List(Of CalbeTra.MyList) = JaldeRio.C_SqlDataSource.GetTabelePlanung_OBRINO

        Tabellen = (From x In Tabellen
                    Order By x.Name Select x).ToList

        Dim strUnion = ""
        For I = 0 To Tabellen.Count - 1
          strUnion = strUnion &
              IIf(strUnion = "", "", " UNION ALL ") &
              " SELECT " & Tabellen(I).ID & " AS ID , '" & Replace(Tabellen(I).Name, "'", "''") & "' AS NAME , COUNT(ID) AS AUSWAHL FROM " & Tabellen(I).Tag
        Next

        pBasicTableByRef = "( " & strUnion & " ) T"

      Case "TBL_FOERDER"
        Dim lngSp As Collection = WfpLocCore.C_Loc.LoadColString(0, "3213,3214,3215,3216,3217", "")

        ' The list is built here from localized captions with fixed IDs 1 to 5. Because it is then
        ' sorted by caption, the row order can change with the language while each ID stays tied
        ' to its table.
        Dim Tabellen As New List(Of CalbeTra.MyList) From {
          New CalbeTra.MyList(lngSp("3213"), 1, "T_FOERDER_BEREICH"),
          New CalbeTra.MyList(lngSp("3214"), 2, "T_FOERDER_KATEGORIE"),
          New CalbeTra.MyList(lngSp("3216"), 3, "T_FOERDER_LEISTUNGSBEREICH"),
          New CalbeTra.MyList(lngSp("3217"), 4, "T_FOERDER_MASSNAHME"),
          New CalbeTra.MyList(lngSp("3215"), 5, "T_FOERDER_LEISTUNGEN")
        }

        Tabellen = (From x In Tabellen
                    Order By x.Name Select x).ToList

        Dim strUnion = ""
        For I = 0 To Tabellen.Count - 1
          strUnion = strUnion &
              IIf(strUnion = "", "", " UNION ALL ") &
              " SELECT " & Tabellen(I).ID & " AS ID , '" & Replace(Tabellen(I).Name, "'", "''") & "' AS NAME , COUNT(ID) AS AUSWAHL FROM " & Tabellen(I).Tag
        Next

        pBasicTableByRef = "( " & strUnion & " ) T"

      Case "TBL_KLR"
        Dim lngSp As Collection = WfpLocCore.C_Loc.LoadColString(0, "1524,1525,1526,1527,1528,1529,1530,1531,1546,1547,1548,1549,1550,1551,1572", "")
        ' A fixed UNION of the KLR tables. The IDs run 1 to 10 and then 12 to 15, with no row for
        ' 11.
        pBasicTableByRef =
          "(SELECT 1 AS ID, N'" & Replace(lngSp("1524"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_BEREICH UNION ALL" &
          " SELECT 2 AS ID, N'" & Replace(lngSp("1546"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_BETRIEBSNR UNION ALL" &
          " SELECT 3 AS ID, N'" & Replace(lngSp("1547"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_ERLOESGRUPPE UNION ALL" &
          " SELECT 4 AS ID, N'" & Replace(lngSp("1525"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_ERLOSART UNION ALL" &
          " SELECT 5 AS ID, N'" & Replace(lngSp("1526"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_GRUPPE UNION ALL" &
          " SELECT 6 AS ID, N'" & Replace(lngSp("1527"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_KOSTENART UNION ALL" &
          " SELECT 7 AS ID, N'" & Replace(lngSp("1548"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_KOSTENFAKTOR UNION ALL" &
          " SELECT 8 AS ID, N'" & Replace(lngSp("1528"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_KOSTENTRAEGER UNION ALL" &
          " SELECT 9 AS ID, N'" & Replace(lngSp("1529"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_LOHNARTEN UNION ALL" &
          " SELECT 10 AS ID, N'" & Replace(lngSp("1549"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_MITARBEIT_FUNKT UNION ALL" &
          " SELECT 12 AS ID, N'" & Replace(lngSp("1572"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSM_KLR_SOLLSTUNDEN UNION ALL" &
          " SELECT 13 AS ID, N'" & Replace(lngSp("1551"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_STUNDENFAKTOR UNION ALL" &
          " SELECT 14 AS ID, N'" & Replace(lngSp("1530"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_TAETIGKEIT UNION ALL" &
          " SELECT 15 AS ID, N'" & Replace(lngSp("1531"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_KLR_ZAHLART " &
          ") T"

      Case "TBL_ELD"

        ' Same pattern as TBL, but over the list from GetTabeleEldatSmart.
        Dim Tabellen As List(Of CalbeTra.MyList) = JaldeRio.C_SqlDataSource.GetTabeleEldatSmart

        Tabellen = (From x In Tabellen
                    Order By x.Name Select x).ToList

        Dim strUnion = ""
        For I = 0 To Tabellen.Count - 1
          strUnion = strUnion &
              IIf(strUnion = "", "", " UNION ALL ") &
              " SELECT " & Tabellen(I).ID & " AS ID , '" & Replace(Tabellen(I).Name, "'", "''") & "' AS NAME , COUNT(ID) AS AUSWAHL FROM " & Tabellen(I).Tag
        Next

        pBasicTableByRef = "( " & strUnion & " ) T"

      Case "STEH_TBL"
        Dim lngSp As Collection = WfpLocCore.C_Loc.LoadColString(0, "1308,1320,4729,4730,4731,4732,4733,4734", "")

        ' The derived table is built only for pId 1 to 3. For any other id the base table stays
        ' empty, so the result is the caller's pStrFrom unchanged.
        Select Case pId
          Case 1, 2, 3
            pBasicTableByRef =
              "(SELECT 1 AS ID, N'" & Replace(lngSp("1308"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_STEH_WUCHSREGION UNION ALL" &
              " SELECT 2 AS ID, N'" & Replace(lngSp("1320"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_STEH_BHD_STUFEN UNION ALL " &
              " SELECT 3 AS ID, N'" & Replace(lngSp("4729"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_STEH_WR_HA_TARIFNR UNION ALL " &
              " SELECT 4 AS ID, N'" & Replace(lngSp("4730"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_STEH_TARIFTABELLE UNION ALL " &
              " SELECT 5 AS ID, N'" & Replace(lngSp("4731"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_STEH_HS_GR UNION ALL " &
              " SELECT 6 AS ID, N'" & Replace(lngSp("4732"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_STEH_HS_VERTEILUNG UNION ALL" &
              " SELECT 7 AS ID, N'" & Replace(lngSp("4733"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM TSP_STEH_HS_VERT_GR UNION ALL" &
              " SELECT 8 AS ID, N'" & Replace(lngSp("4734"), "'", "''") & "' AS NAME, COUNT(ID) AS AUSWAHL FROM T_VERFAHREN " &
              ") T"

        End Select

      Case "AUFTRAG"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "BELEG"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "WAREN"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "KLR"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "ZEIT"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "MASCHINENBUCH"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "FREIOBJEKTE"

      Case "OBJEKTTYPEN"

        ' Every id uses GEO_TYP_OBJECT_TABLE as its base. Ids 1 to 3, 20 and any unlisted id need
        ' no join.
        pBasicTableByRef = "GEO_TYP_OBJECT_TABLE"
        Select Case pId
          Case 1
          Case 2
          Case 3
          Case 4
            pJoin = " LEFT JOIN ACL ON ACL.ID = GEO_TYP_OBJECT_TABLE.ID_ACL "

          Case 5
            pJoin = " LEFT JOIN USERS ON USERS.ID = GEO_TYP_OBJECT_TABLE.ID_USERS"
          Case 6
            pJoin = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = GEO_TYP_OBJECT_TABLE.ID_USERS_ANDERUNG"

          ' Joining the field table yields one row per matching field, so object tables with
          ' several fields appear several times.
          Case 10 To 19
            pJoin = " LEFT JOIN GEO_TYP_OBJECT_FIELD ON GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE = GEO_TYP_OBJECT_TABLE.ID"

          Case 20

        End Select
      Case "ANGEBOT"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "RECH"
        ' RECH is the one type routed to C_Gen_Rech instead of GenGetFrom.
        pStrFrom = C_Gen_Rech.GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "VERTRAG"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "HAB"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "STEH"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "ADR"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "USERS"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "WPV_KOPF"
        pStrFrom = GenGetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

      Case "STEHIMPAPR", "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG"

        Dim pPfad = ""
        Dim pErlaubt As String = ""

        ' Each import type reads its source folder from its own column of the current user's USERS
        ' row. Rows(0) needs that row to exist. IMPORTCIM reads its folder from the options
        ' instead. pErlaubt is a comma list of allowed extensions in upper case.
        Select Case pTyp

          Case "STEHIMPAPR"
            pPfad = DorlaVex.C_Data.Table(
              "SELECT PFAD_STEH FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0)(0).ToString
            pErlaubt = "WFP,ERP"

          Case "IMPELDAT"
            pPfad = DorlaVex.C_Data.Table(
              "Select PFAD_ELDAT FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0)(0).ToString
            pErlaubt = "XML,ELDAT"

          Case "IMPORTFHP"
            pPfad = DorlaVex.C_Data.Table(
              "Select PFAD_JALVEVIA FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0)(0).ToString
            pErlaubt = "XML"

          Case "IMPORTNGDATEI"
            pPfad = DorlaVex.C_Data.Table(
              "Select PFAD_MOBILNG FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0)(0).ToString
            pErlaubt = "XML"

          Case "IMPORTWFP"
            pPfad = DorlaVex.C_Data.Table(
              "Select PFAD_WFP FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0)(0).ToString
            pErlaubt = "WFP"

          Case "IMPORTVERTRAG"
            pPfad = DorlaVex.C_Data.Table(
              "Select PFAD_VERTRAG FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0)(0).ToString
            pErlaubt = "XML"

          Case "IMPORTCIM"
            pPfad = LanviVo.C_Optionen.GetText("PFAD_CIM_IMP")
            pErlaubt = "XML"
        End Select
        pPfad = CalbeTra.c_format.PathEnviroVariables(pPfad, True)

        ' Import types use no join. The base table is rebuilt below from the folder contents.
        pJoin = ""
        pBasicTableByRef = ""

        ' Lists only the top level of the folder. The path must name an existing directory, or
        ' GetFiles throws before any SQL is built.
        Dim files() As String = IO.Directory.GetFiles(pPfad)

        Dim tFile As String
        Dim tExtension As String
        Dim tLength As String
        Dim tDateTime As String

        ' Repeats the keyword check through the application's own message box, with the error
        ' type.
        If Left(Trim(UCase(pStrFrom)), 4) = "FROM" Then
          '// Fehler im Code!
          LanviVo.C_MssgBox.ucMssgBox("Error In GetFrom", LanviVo.ucMssgBoxTyp.Fehler, "", "")
        End If

        For i = 0 To files.Length - 1
          tFile = IO.Path.GetFileName(files(i))
          ' Mid from position 2 drops the leading dot. A file without an extension gives "".
          tExtension = Mid(IO.Path.GetExtension(files(i)), 2)
          ' Both sides are wrapped in commas so only whole entries match. For "a.eldat" with
          ' "XML,ELDAT", ",ELDAT," is found in ",XML,ELDAT," and the file is kept. A file without
          ' an extension searches for ",," and is skipped.
          If InStr("," & pErlaubt & ",", "," & UCase(tExtension) & ",") = 0 Then
            Continue For
          End If
          Dim fxi As New IO.FileInfo(files(i))
          ' Removes the extension and its dot from the name: "a.eldat" has length 7 and extension
          ' length 5, so Left keeps 7 - 6 = 1 character, "a".
          tFile = Left(tFile, tFile.Length - (tExtension.Length + 1))
          ' Goes into the SQL unquoted, as the numeric GROSSE column.
          tLength = fxi.Length
          tDateTime = fxi.LastWriteTime
          ' The time is turned into text by the current culture. Dropping the last three
          ' characters cuts a trailing ":ss" when the format ends that way, leaving minute
          ' precision before TransDateTime_toSQL turns it into a SQL value.
          tDateTime = Left(tDateTime, tDateTime.Length - 3)
          ' Each kept file becomes one row. The ID here is the full path as a quoted string,
          ' unlike the numeric IDs of the other derived tables.
          pBasicTableByRef = pBasicTableByRef &
                               If(pBasicTableByRef = "", "", " UNION ALL ") &
                               " Select '" & Replace(files(i), "'", "''") & "' AS ID, '" & Replace(tFile, "'", "''") & "' AS NAME, '" & Replace(tExtension, "'", "''") & "' AS ERW , " & tLength &
                               " AS GROSSE , " & CalbeTra.c_format.TransDateTime_toSQL(tDateTime) & " AS DATUM"
        Next

        ' A placeholder row with ID -1 and NULL columns keeps the derived table valid, with the
        ' same columns, when no file matches.
        If pBasicTableByRef = "" Then
          pBasicTableByRef = " SELECT -1 AS ID, NULL AS NAME, NULL AS ERW , NULL AS GROSSE , NULL AS DATUM "
        End If

        ' The file rows are wrapped as a derived table named FILES.
        pBasicTableByRef = "(" & pBasicTableByRef & ") FILES"

        If pStrFrom = "" Then
          pStrFrom = pBasicTableByRef
        End If
        If ClR = True Then
          GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, pJoin) = 0, pJoin, "")
        Else
          GetFrom = pStrFrom & IIf(InStr(pStrFrom, pJoin) = 0, pJoin, "")
        End If

    End Select

    ' A non-empty caller FROM text takes precedence. The base table then reaches the caller only
    ' through pBasicTableByRef.
    If pStrFrom = "" Then
      pStrFrom = pBasicTableByRef
    End If

    If ClR = True Then
      GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, pJoin) = 0, pJoin, "")
    Else
      ' ClR keeps its default value, so this branch runs and the result carries no FROM keyword.
      ' When pJoin is empty, InStr returns a non-zero start position, so nothing is appended.
      GetFrom = pStrFrom & IIf(InStr(pStrFrom, pJoin) = 0, pJoin, "")
    End If

  End Function

End Class
End Namespace
