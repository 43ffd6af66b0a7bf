' Copies WPV_KOPF header records into a target T_FWJ year chosen in a grid dialog, together with
' their WPV_PLAN and WPV_DOKUMENTE rows. For each comma-separated source ID, a header with the
' same ID_ADR and NUMMER already in the target year counts as a duplicate. Duplicates are
' collected into one message instead of being copied. Every other source gets a new header from a
' stored procedure, has its remaining columns copied by UPDATE, and then receives its plan and
' document rows. The return value is the ID of the last header created, or 0.
Imports LanviVo
Imports LanviVo.C_Position
Imports LanviVo.C_MssgBox
Imports WfpLocCore
Imports CalbeTra
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data

Public Class C_Waldpflegevertrag

  Public Shared Function Copy(IDs_Source As String, parentFrm As Form) As Int32

    Dim bTrace As Boolean

    Dim bOK As Boolean
    bOK = bTrace

    Dim col As Collection
    col = C_Loc.LoadColString(0, "327,331", "")

    Dim sSql As String
    Dim ID_FWJ_TARGET As String

    Dim strFail As String = ""
    Dim strFailNr As String = ""

    sSql = " SELECT T_FWJ.ID, T_FWJ.NUMMER, T_FWJ.KURZ,T_FWJ.LANG, T_FWJ.DATE_FROM, T_FWJ.DATE_TO  " &
           " FROM T_FWJ " &
           " WHERE ISNULL(T_FWJ.UNZULASSIG,0)  = 0 " &
           " ORDER BY T_FWJ.LDNR "

    strFail = ""
    strFailNr = ""

    ' strFailNr is read afterwards as the chosen year. If it is still empty, the function returns
    ' 0 without changing anything.
    C_Position.GridHelp(parentFrm, col("327") & " " & col("331"), strFailNr, sSql)

    If strFailNr = "" Then
      Copy = 0
      Exit Function
    End If

    ' Val normalizes the choice, so "12abc" becomes "12" and text without leading digits becomes
    ' "0".
    ID_FWJ_TARGET = CStr(Val(strFailNr))

    Dim tb As DataTable
    Dim ValueArray() As String = {}

    Dim IDs_Copy_Kopf As String

    IDs_Copy_Kopf = ""
    ValueArray = Split(IDs_Source, ",", , vbBinaryCompare)

    Dim IDNew_Kopf As Int32 = 0

    For i = 0 To ValueArray.Length - 1

      ' Source IDs are normalized the same way, so " 7" becomes "7".
      ValueArray(i) = CStr(Val(ValueArray(i)))

      '##########################
      'mit ID_ADR und Nummer prüfen, ob Waldpflgeplan mit diesem Projekt schon vorhanden
      sSql = " SELECT WPV_KOPF.NUMMER" &
             " FROM WPV_KOPF" &
             " WHERE " &
             " WPV_KOPF.ID_ADR = (SELECT WPV_KOPF.ID_ADR FROM WPV_KOPF WHERE WPV_KOPF.ID =0" & ValueArray(i) & ") " &
             " AND WPV_KOPF.NUMMER = (SELECT WPV_KOPF.NUMMER FROM WPV_KOPF WHERE WPV_KOPF.ID =0" & ValueArray(i) & ") " &
             " AND WPV_KOPF.ID_T_FWJ = " & ID_FWJ_TARGET

      tb = Table(sSql)

      If tb.Rows.Count > 0 Then
        'Waldpflgeplan mit diesem Projekt vorhanden
        strFail = strFail & IIf(strFail = "", "", vbNewLine) & C_Loc.MeldungText("FE-VE-01") & "[Nummer: " & tb.Rows(0)("NUMMER").ToString & "]"
      Else
        'Waldpflgeplan mit diesem Projekt NICHT vorhanden

        tb.Clear()

        Dim Cols_Kopf As String
        Cols_Kopf = ""

        Dim Cols_Kopf_WithTableAlias As String
        Cols_Kopf_WithTableAlias = ""

        tb = Table("SELECT * FROM WPV_KOPF WHERE ID =0" & ValueArray(i))

        'Kopf kopieren
        For Each column As DataColumn In tb.Columns

          ' These columns are either supplied to the insert procedure or must not be taken from
          ' the source header.
          Select Case column.ColumnName
            Case "ID", "ID_USERS", "DATUM", "NUMMER", "ID_T_FWJ", "ID_USERS_ANDERUNG", "DATUM_ANDERUNG", "GUID"
              Continue For
          End Select

          Cols_Kopf = Cols_Kopf & IIf(Cols_Kopf = "", "", ",") & column.ColumnName
          ' Builds assignments such as "BEMERKUNG=WPV.BEMERKUNG" for the UPDATE below.
          Cols_Kopf_WithTableAlias = Cols_Kopf_WithTableAlias & IIf(Cols_Kopf_WithTableAlias = "", "", ",") & column.ColumnName & "=" & "WPV." & column.ColumnName

        Next

        Dim sProc As String = "wfp_WPV_KOPF_INS"
        Dim _bindingPara() As Microsoft.Data.SqlClient.SqlParameter = {
                           ParBindInt32("ID_ADR", tb.Rows(0)("ID_ADR").ToString),
                           ParBindNVarCh("NUMMER", 10, tb.Rows(0)("NUMMER").ToString),
                           ParBindInt32("ID_T_FWJ", ID_FWJ_TARGET),
                           ParBindNVarCh("BEMERKUNG", 200, tb.Rows(0)("BEMERKUNG").ToString),
                           ParBindInt32("ID_ACL", ID_ACL),
                           ParBindInt32("ID_USERS", ID_User),
                           ParBindInt32("ID_USERS_AND", ID_User)}

        ' The first column of the first returned row is taken as the new header ID.
        IDNew_Kopf = Table(sProc, _bindingPara).Rows(0)(0)

        ' Overwrites the new header with the source values through a subquery aliased WPV. It must
        ' run after the insert because it needs IDNew_Kopf.
        sSql = "UPDATE WPV_KOPF SET " & Cols_Kopf_WithTableAlias & " FROM  ( SELECT " & Cols_Kopf & " FROM WPV_KOPF WHERE WPV_KOPF.ID =0" & ValueArray(i) & ") WPV WHERE WPV_KOPF.ID = " & IDNew_Kopf
        ExecuteSQL(sSql)

        IDs_Copy_Kopf = IDs_Copy_Kopf & IIf(IDs_Copy_Kopf = "", "", ",") & IDNew_Kopf

        tb.Clear()

        '######################
        'Waldpflgeplan nach FWJ 
        sSql = "SELECT WPV_PLAN.*" &
               " FROM WPV_PLAN " &
               " LEFT JOIN WPV_KOPF ON WPV_KOPF.ID = WPV_PLAN.ID_WPV_KOPF " &
               " LEFT JOIN T_FWJ ON T_FWJ.ID = WPV_KOPF.ID_T_FWJ " &
               " LEFT JOIN T_FWJ AS NEWFWJ ON NEWFWJ.ID = 0" & ID_FWJ_TARGET &
               " WHERE WPV_PLAN.ID_WPV_KOPF = 0" & ValueArray(i) & " AND " &
               " WPV_PLAN.DATUM_PLAN " &
               " BETWEEN NEWFWJ.DATE_FROM AND NEWFWJ.DATE_TO " &
               " AND ISNULL(WPV_PLAN.JAHR_WIEDERKEHR,0) = 0" &
               " UNION ALL " &
               " SELECT WPV_PLAN.*" &
               " FROM WPV_PLAN " &
               " LEFT JOIN WPV_KOPF ON WPV_KOPF.ID = WPV_PLAN.ID_WPV_KOPF " &
               " WHERE  WPV_PLAN.ID_WPV_KOPF = 0" & ValueArray(i) &
               " AND ISNULL(WPV_PLAN.JAHR_WIEDERKEHR,0) = 1"

        tb = Table(sSql)

        If tb.Rows.Count > 0 Then

          Dim Cols_Plan As String
          Cols_Plan = ""

          ' ID, ID_WPV_KOPF and GUID are left out, so the copy gets its own key and parent.
          For Each column As DataColumn In tb.Columns

            If column.ColumnName = "ID" Then Continue For
            If column.ColumnName = "ID_WPV_KOPF" Then Continue For
            If column.ColumnName = "GUID" Then Continue For
            Cols_Plan = Cols_Plan & IIf(Cols_Plan = "", "", ",") & column.ColumnName

          Next

          For I_2 = 0 To tb.Rows.Count - 1

            Dim IDNew_Plan As String
            IDNew_Plan = ""
            ' SCOPE_IDENTITY in the same batch returns the identity created by this INSERT.
            sSql = "INSERT INTO WPV_PLAN (ID_WPV_KOPF, " & Cols_Plan & ") SELECT " & IDNew_Kopf & " AS ID_WPV_KOPF, " & Cols_Plan & " FROM WPV_PLAN WHERE WPV_PLAN.ID = 0" & tb.Rows(I_2)("ID").ToString & " " &
                   "SELECT SCOPE_IDENTITY() "
            IDNew_Plan = Table(sSql).Rows(0)(0)

            'Jahreswiederkehr
            If Not IsDBNull(tb.Rows(I_2)("JAHR_WIEDERKEHR")) AndAlso CBool(tb.Rows(I_2)("JAHR_WIEDERKEHR")) Then

              Dim sDatePlaned As String
              sDatePlaned = tb.Rows(I_2)("DATUM_PLAN").ToString

              If sDatePlaned <> "" Then

                'ZielFwjahr ermitteln
                sSql = " SELECT T_FWJ.DATE_FROM FROM T_FWJ WHERE T_FWJ.ID =0" & ID_FWJ_TARGET

                ' The year comes only from DATE_FROM, so a year spanning two calendar years puts
                ' every recurring date in its first calendar year.
                Dim dtFromTarget As Date = Table(sSql).Rows(0)("DATE_FROM")
                Dim FWJ_TARGET As String = dtFromTarget.Year.ToString

                'Tag und Monat entnehmen und Neue Datum zusammensetzen
                sDatePlaned = "" & Math.Min(CDate(tb.Rows(I_2)("DATUM_PLAN")).Day, Date.DaysInMonth(dtFromTarget.Year, CDate(tb.Rows(I_2)("DATUM_PLAN")).Month)) & "." & CDate(tb.Rows(I_2)("DATUM_PLAN")).Month & "." & FWJ_TARGET

                'UPDATE
                sSql = "UPDATE WPV_PLAN " &
                       "SET  " &
                       "DATUM_PLAN = " &
                       "CONVERT(DATETIME,'" & sDatePlaned & "',104) " &
                       "WHERE WPV_PLAN.ID =0" & IDNew_Plan

                ExecuteSQL(sSql)

              End If

            End If

          Next

        End If
        tb.Clear()

        ' Documents are copied without a date filter, and only ID and ID_WPV_KOPF are excluded.
        sSql = "SELECT WPV_DOKUMENTE.*" &
               " FROM WPV_DOKUMENTE" &
               " WHERE WPV_DOKUMENTE.ID_WPV_KOPF =0" & ValueArray(i)

        tb = Table(sSql)

        If tb.Rows.Count > 0 Then

          Dim Cols_DOK As String
          Cols_DOK = ""

          For Each column As DataColumn In tb.Columns

            Select Case column.ColumnName
              Case "ID", "ID_WPV_KOPF"
                Continue For
            End Select

            Cols_DOK = Cols_DOK & IIf(Cols_DOK = "", "", ",") & column.ColumnName

          Next

          For I_2 = 0 To tb.Rows.Count - 1

            sSql = "INSERT INTO WPV_DOKUMENTE (ID_WPV_KOPF, " & Cols_DOK & ") " &
                   "SELECT " & IDNew_Kopf & " AS ID_WPV_KOPF, " & Cols_DOK & " FROM WPV_DOKUMENTE WHERE WPV_DOKUMENTE.ID = 0" & tb.Rows(I_2)("ID").ToString
            ExecuteSQL(sSql)

          Next

        End If

      End If

    Next

    ' bOK becomes true once at least one header has been created.
    If IDs_Copy_Kopf <> "" Then bOK = True

    If strFail <> "" Then
      ' All duplicates appear in one information box, one line per source, each with its NUMMER.
      C_MssgBox.ucMssgBox(strFail, ucMssgBoxTyp.Information, "", "")
    End If

    If bOK Then
      ' When several headers were copied, only the ID of the last one is returned.
      Copy = IDNew_Kopf
    Else
      Copy = 0
    End If

  End Function

End Class
