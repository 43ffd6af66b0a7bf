' Deletes invoices and invoice payments, starts the custom print add-on for an invoice, looks up
' an invoice's contract, and stores the wood column layout in CONFIG_HOLZ and
' RECH_HOLZ_COLUMN_NAMES. Invoice IDs arrive as a comma-separated string and are processed one at
' a time. Any failed check stops the whole batch before anything is deleted. Each invoice is then
' deleted in its own transaction. Both SaveCol overloads keep CONFIG_HOLZ as "ids|grouping|groups"
' and finish in a five-argument SaveCol overload.
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore

Partial Public Class C_Rech

  ''' <summary>
  ''' With bolQuestion the checks, the credit-note dialog and the Yes/No prompt apply, and without
  ''' it a record lock is taken per ID instead. Returns False if any check fails, the user declines,
  ''' or nothing was confirmed.
  ''' </summary>
  Public Shared Function delete(ByRef parentFrm As Form, ByVal IDs As String, ByVal bolQuestion As Boolean) As Boolean
    Dim bolRet As Boolean = True
    Dim arrID As String() = Split(IDs, ",")

    Dim bolStornoRechnung As Boolean = (C_Optionen.GetNumber("STORNO_RECHNUNG") <> 0)

    ' Every ID is checked before any deletion, so one blocked invoice stops the whole batch.
    For i As Integer = 0 To UBound(arrID)
      If bolQuestion Then
        If c_mdiRun.RunF_Rech_isOpen(arrID(i)) Then
          bolRet = False
          Exit For
        End If
      Else
        ' The lock key is the string ID converted with CInt, so a non-numeric entry throws here.
        If Not C_Lock.LockOn("ID_RECH_KOPF", CInt(arrID(i))) Then
          bolRet = False
          Exit For
        End If
      End If
      'AR mit zugeordneter AZ nicht löschbar
      If C_Data.Table("SELECT count(AZ.ID) CNT " &
                        " FROM  RECH_WAREN " &
                        " INNER join  RECH_WAREN AZ on AZ.ID_RECH_WAREN_ABSCHLAGSZAHLUNG = RECH_WAREN.ID " &
                        "  WHERE RECH_WAREN.ID_RECH_KOPF =0" & arrID(i)).Rows(0)(0) > 0 Then
        ' Reached when a position of this invoice has a down-payment line pointing at it; such
        ' invoices must stay.
        C_MssgBox.Meldung("FE-RE-17", ucMssgBoxTyp.vbCritical, "", "")
        bolRet = False
        Exit For
      End If

      ' With the STORNO_RECHNUNG option set, a released invoice (DATUM_FREIGABE not null) cannot
      ' be deleted. The "= 0" & id form turns "42" into 042, and an empty ID into 0, so the SQL
      ' stays valid.
      If bolStornoRechnung Then
        Dim dtb As DataTable = C_Data.Table(" Select RECH_KOPF.NUMMER,RECH_KOPF.NETTOPREIS_WAREN,RECH_KOPF.DATUM_FREIGABE,RECH_KOPF.DATUM_GESPERRT " &
                                            "FROM RECH_KOPF WHERE RECH_KOPF.ID = 0" & arrID(i))
        If dtb.Rows.Count <> 0 Then
          If Not IsDBNull(dtb.Rows(0).Item("DATUM_FREIGABE")) Then
            C_MssgBox.Meldung("FE-GL-34{" & C_Loc.MeldungText("FE-RE-12") & "}", ucMssgBoxTyp.vbInformation, "", "")
            bolRet = False
            Exit For
          End If
        End If
        dtb = Nothing
      End If
    Next

    If bolRet Then
      If bolQuestion Then
        If C_Optionen.GetNumber("GUTSCHRIFT_LOSCHEN") = 1 Then
          ' Only the first ID decides whether the outgoing-invoice dialog runs, but it is then
          ' shown for every ID.
          If UBound(arrID) >= 0 Then
            Dim dt As DataTable
            dt = C_Data.Table("SELECT RECH_KOPF.ID " &
                              "FROM RECH_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 " &
                              "WHERE RECH_KOPF.ID = " & arrID(0))
            If dt.Rows.Count = 1 Then
              For i As Integer = 0 To UBound(arrID)
                F_Rech_Delete.Run(1, parentFrm, CInt(arrID(i)))
              Next
            End If
          End If
        End If
      End If
    End If

    If bolRet Then
      If bolQuestion Then
        Dim dt As DataTable

        dt = C_Data.Table(" Select RECH_KOPF.NUMMER FROM RECH_KOPF WHERE RECH_KOPF.ID = " & arrID(0))
        ' The confirmation names only the first invoice's number, even for a batch. Anything but
        ' Yes cancels the deletion.
        If C_MssgBox.Meldung("SI-GL-20{[ " & dt.Rows(0)("NUMMER") & " ]}", ucMssgBoxTyp.vbYesNo, "", "") <> vbYes Then
          bolRet = False
        End If
        dt = Nothing
      End If
    End If

    If bolRet Then

      ' The temp table is created outside the per-invoice transactions so it keeps the collected
      ' rows of every committed invoice until the stock is booked out below.
      C_Data.ExecuteSQL("CREATE TABLE #HRD (ID int)")

      For i As Integer = 0 To UBound(arrID)
        C_Data.BeginTransaction()
        Try
          'Lagerbestand für diese Rechnung ausbuchen
          'hab_restlager wieder erhöhen, da die aufhebung der freigabe für die rechnungskorrektur notwendig ist
          ' die rechnungskorrektur löscht die vorhandene rechnung
          ' damit ist die hoheit über die feststellung von lagermengen und wiedereinlagerung nur über die freigabe/aufhebung der freigabe möglich
          ' damit habe ich aber mit aufhebung der freigabe auch gleich den lagerbestand erhöht
          ' d.h. bei der anschließenden löschung muss der bestand wieder abgebucht werden
          ' da aber am ende des löschvorganges die meldung kommt, dass der beleg mit rücksicht auf eventuell darauf aufbauender 
          ' belege "nicht mehr freigebbar ist", und damit auch negative bestände entstehen können, unbedingt die IDs der holzzeilen
          ' sammeln und anhand einer separaten prozedur nach erfolgreicher löschung die lagerbestände abbuchen:

          C_Data.ExecuteSQL("INSERT INTO #HRD (ID) " &
          "SELECT HAB_RECH_DATA.ID " &
          "FROM RECH_KOPF " &
          "INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID " &
          "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS " &
          "INNER JOIN HAB on HAB.ID = HAB_RECH_DATA.ID_HAB " &
          "WHERE RECH_KOPF.ID = " & arrID(i))

          C_Data.ExecuteSQL("wfp_RECH_KOPF_DEL", C_Data.ParBindInt32("pIdRechKopf", arrID(i)))
          bolRet = True
          C_Data.Commit()
        Catch ex As Exception
          ' A failure shows the message, rolls back this invoice only and continues with the next
          ' ID.
          C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.vbCritical, "", "")
          C_Data.Rollback()
        End Try
      Next

      'Lagerbestand für diese Rechnung ausbuchen
      If bolRet Then LoschenHAB_RECH_DATA("SELECT ID FROM #HRD")
      C_Data.ExecuteSQL("DROP TABLE #HRD")


    End If

    For i As Integer = 0 To UBound(arrID)
      ' Locks are released for every ID, whatever the outcome.
      C_Lock.LockOff("ID_RECH_KOPF", CInt(arrID(i)))
    Next

    Return bolRet
  End Function

  Public Shared Function deleteRechZahlung(ByVal IDs As String) As Boolean
    Dim bolRet As Boolean = True
    If bolRet Then
      ' One confirmation covers all payment IDs. Declining is the only way this returns False; a
      ' failed delete is reported and rolled back, and the loop moves on.
      If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.vbYesNo, "", "") = vbYes Then
        Dim arrID As String() = Split(IDs, ",")

        If bolRet Then
          For i As Integer = 0 To UBound(arrID)
            C_Data.BeginTransaction()
            Try
              C_Data.ExecuteSQL("wfp_RECH_ZAHLUNG_DEL", C_Data.ParBindInt32("ID", arrID(i)))
              bolRet = True
              C_Data.Commit()
            Catch ex As Exception
              C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.vbCritical, "", "")
              C_Data.Rollback()
            End Try
          Next
        End If
      Else
        bolRet = False
      End If
    End If

    Return bolRet
  End Function

  Public Shared Function ExecuteCustomAddOnDruck(ByVal pMainForm As Form, ByVal pIdRechKopf As Integer) As Boolean
    ' Passes the invoice ID as the RECH_KOPF parameter to the "PRINT" add-on of F_Rech and returns
    ' its result.
    Return New CalneRio.C_FormAction(pMainForm).ExecuteCustomAddOn("F_Rech",
                                                         "PRINT",
                                                         CalneRio.FormActionParameter.FillParamters("RECH_KOPF", CStr(pIdRechKopf)))
  End Function

  ' === Vertrag von Rechnung holen ===
  Public Shared Function GetVertragID(ByVal pIRechKopf As Integer) As Integer

    Dim dtbVertragKopf As DataTable = C_Data.Table("SELECT RECH_KOPF.ID_VERTRAG_KOPF " &
                                                    "  FROM RECH_KOPF" &
                                                    " WHERE RECH_KOPF.ID = 0" & pIRechKopf.ToString)

    If dtbVertragKopf.Rows.Count > 0 Then
      ' Prefixing "0" maps a NULL contract to 0 and leaves 57 as "057" = 57.
      GetVertragID = CInt("0" & dtbVertragKopf.Rows(0)("ID_VERTRAG_KOPF").ToString)
    Else
      GetVertragID = 0
    End If
  End Function

  ''' <summary>
  ''' Writes the selected wood row IDs and the column captions for one invoice. The stored grouping
  ''' flag is kept, and only the ID list and group count are replaced.
  ''' </summary>
  Public Shared Sub SaveCol(ByVal pIDRechKopf As Integer, ByVal pIdArrList As ArrayList, ByRef pArrListCapByref As ArrayList, ByVal pNumberOfGroups As Integer)
    Dim bolGrouping As Boolean = True
    Dim strSQL As String
    Dim dtbConfig As DataTable = C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & pIDRechKopf)
    Dim tmpId As String = ""
    Dim arr As String()

    ' Joins the IDs with semicolons, e.g. 3, 7, 9 becomes "3;7;9".
    For i As Integer = 0 To pIdArrList.Count - 1
      tmpId = tmpId &
              IIf(tmpId = "", "", ";") &
              pIdArrList.Item(i)
    Next

    ' Rows(0) assumes the invoice header exists. ReDim Preserve forces three slots, so arr(1) is
    ' Nothing rather than out of range when CONFIG_HOLZ was empty or had no "|".
    arr = dtbConfig.Rows(0)("CONFIG_HOLZ").ToString.Split("|")
    ReDim Preserve arr(2)
    If Not IsNothing(arr(1)) Then
      bolGrouping = (arr(1).ToString = "1")
    End If

    ' Example result: "3;7;9|1|2" for grouping on and two groups.
    C_Data.ExecuteSQL("UPDATE RECH_KOPF SET CONFIG_HOLZ = '" &
                      tmpId & "|" &
                      IIf(bolGrouping, 1, 0) & "|" &
                      pNumberOfGroups &
                        "' WHERE ID = " & pIDRechKopf)

    dtbConfig = Nothing

    strSQL = ""
    ' The column-names row is created on first save so the UPDATE below always has a target.
    If C_Data.Table("SELECT ID FROM RECH_HOLZ_COLUMN_NAMES WHERE ID_RECH_KOPF = " & pIDRechKopf).Rows.Count = 0 Then
      strSQL = "INSERT INTO RECH_HOLZ_COLUMN_NAMES (ID_RECH_KOPF) VALUES (" & pIDRechKopf & ")"
      C_Data.ExecuteSQL(strSQL)
    End If

    strSQL = "UPDATE RECH_HOLZ_COLUMN_NAMES SET "
    ' Exactly twelve caption columns. Captions are cut to 25 characters with quotes doubled,
    ' missing ones become NULL, and extra captions are ignored.
    For i As Integer = 1 To 12
      strSQL = strSQL &
               IIf(i = 1, "", ",") &
               "COLUMN_NAME" & i & " = "
      If pArrListCapByref.Count >= i Then
        strSQL = strSQL &
                 "'" & Left(pArrListCapByref.Item(i - 1).ToString, 25).Replace("'", "''") & "'"
      Else
        strSQL = strSQL &
                 "NULL"
      End If
    Next
    strSQL = strSQL &
             " WHERE ID_RECH_KOPF = " & pIDRechKopf

    C_Data.ExecuteSQL(strSQL)


    SaveCol(pIDRechKopf, pIdArrList, bolGrouping, pNumberOfGroups, "")
  End Sub

  ''' <summary>
  ''' Rebuilds the ID list from the first CONFIG_HOLZ segment to change only grouping and group
  ''' count. Empty entries such as those from ";;" are skipped.
  ''' </summary>
  Public Shared Sub SaveCol(ByVal pdRechKopf As Integer, ByVal pGrouping As Boolean, ByVal pNumberOfGroups As Integer)
    Dim pIdArrList As New ArrayList
    Dim dtbConfig As DataTable = C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & pdRechKopf)
    Dim arr As String() = dtbConfig.Rows(0)("CONFIG_HOLZ").ToString.Split("|")
    ReDim Preserve arr(2)
    Dim carr As String()
    carr = Split(arr(0), ";")
    For i As Integer = 0 To UBound(carr)
      If carr(i) <> "" Then
        pIdArrList.Add(carr(i))
      End If
    Next

    ' With no stored IDs the config is left untouched, but the five-argument overload is still
    ' called.
    If Trim(arr(0)) <> "" Then
      C_Data.ExecuteSQL("UPDATE RECH_KOPF SET CONFIG_HOLZ = '" & arr(0) & "|" &
                        IIf(pGrouping, 1, 0) & "|" &
                        pNumberOfGroups &
                        "' WHERE ID = " & pdRechKopf)
    End If

    SaveCol(pdRechKopf, pIdArrList, pGrouping, pNumberOfGroups, "")
  End Sub

End Class
