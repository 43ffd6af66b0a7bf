' Feeds the time-recording form's lookup editors and its two views of booked hours. Each lookup's
' ValueDataSource handler builds a SELECT from the current order, machine book entry or ACL and
' hands it to uchSQL, so the choices offered depend on what is already entered. The calendar holds
' MonatJahr and the selected day ranges, and GetFromWhere turns both into FROM/WHERE clauses for
' ZEIT_ERFASSUNG, the summary check and ZEIT_KOMM_GEHEN. RefreshSumme joins those clauses into a
' per-worker, per-day comparison of booked quantity against come/go hours and runs when the
' summary tab is opened, while month or day changes call RefreshGrid instead.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports LanviVo.C_Comm
Imports LanviVo.C_SharedData
Imports LanviVo.C_MssgBox
Imports JalviVia.C_GridDX
Imports DorlaVex
Imports MidetorNGgen
Imports WfpNGgen.C_Gen
Imports WfpNGgen.C_Selection


Partial Public Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Fills the wage-type lookup. With a machine book entry chosen, the list is the wage type
    ''' stored on that entry; otherwise it is the wage types linked to the current order.
    ''' </summary>
    Private Sub uchLohnarten_ValueDataSource() Handles uchLohnarten.ValueDataSource

        Dim strSQL As String = ""
        If uchMaschinenbuch.ValueID <> "" Then
            ' The LEFT JOIN keeps the machine row even when its wage type is not found, giving
            ' empty fields. Val turns the ID text into a number, so "42" yields "= 042", which SQL
            ' reads as 42.
            strSQL = " SELECT T_KLR_LOHNARTEN.ID, T_KLR_LOHNARTEN.NUMMER,T_KLR_LOHNARTEN.LANG AS KURZ " _
                      & "FROM MASCHINENBUCH " _
                      & "LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID = MASCHINENBUCH.ID_T_KLR_LOHNARTEN " _
                      & "WHERE MASCHINENBUCH.ID = 0" & Val(uchMaschinenbuch.ValueID) _
                      & " ORDER BY T_KLR_LOHNARTEN.NUMMER"

            uchSQL(uchLohnarten, strSQL)
        Else
            ' Without a machine the list comes from the order's wage types; an empty order ID
            ' gives Val 0 and the condition "= 00".
            strSQL = " SELECT T_KLR_LOHNARTEN.ID, T_KLR_LOHNARTEN.NUMMER,T_KLR_LOHNARTEN.LANG " _
                      & "FROM T_KLR_LOHNARTEN " _
                      & "INNER JOIN AUFTRAG_T_KLR_LOHNARTEN " _
                      & "On AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF " _
                      & "And AUFTRAG_T_KLR_LOHNARTEN.ID_T_KLR_LOHNARTEN = T_KLR_LOHNARTEN.ID " _
                      & "WHERE AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF = 0" & Val(uchAuftrag_Kopf.ValueID) _
                      & " ORDER BY T_KLR_LOHNARTEN.NUMMER"
            uchSQL(uchLohnarten, strSQL)
        End If

        uchSQL(uchLohnarten, strSQL)

    End Sub
    ''' <summary>
    ''' Offers every hour factor with UNZULASSIG = 0, ordered by LDNR; unlike the other lookups it
    ''' does not depend on the order.
    ''' </summary>
    Private Sub uchStundenFaktor_ValueDataSource() Handles uchStundenFaktor.ValueDataSource

        Dim StrSQL As String =
            " SELECT ID,KURZ,LANG " _
                & "FROM T_KLR_STUNDENFAKTOR " _
                & "WHERE UNZULASSIG = 0 " _
                & "ORDER BY LDNR"
        uchSQL(uchStundenFaktor, StrSQL)

    End Sub
    ''' <summary>
    ''' Cost units are limited to those linked to the current order through
    ''' AUFTRAG_T_KLR_KOSTENTRAEGER, ordered by NUMMER.
    ''' </summary>
    Private Sub uchKostenTraeger_ValueDataSource() Handles uchKostenTraeger.ValueDataSource

        Dim StrSQL As String =
            " SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG As KURZ " _
                & "FROM T_KLR_KOSTENTRAEGER " _
                & "INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER " _
                & "On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF " _
                & "And AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID " _
                & "WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & Val(uchAuftrag_Kopf.ValueID) _
                & " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER"
        uchSQL(uchKostenTraeger, StrSQL)

    End Sub
    ''' <summary>
    ''' Activities linked to the current order, further limited by ISNULL: a row with no ID_ACL_ORG
    ''' takes IdAcl and so passes that test, and a row with one passes only when it equals IdAcl.
    ''' </summary>
    Private Sub uchTaetigKeit_ValueDataSource() Handles uchTaetigKeit.ValueDataSource

        Dim StrSQL As String = "SELECT T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ " _
                & "FROM T_KLR_TAETIGKEIT " _
                & "INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT " _
                & "On AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID " _
                & "WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = 0" & Val(uchAuftrag_Kopf.ValueID) _
                & " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IdAcl & ") = " & IdAcl _
                & " ORDER BY T_KLR_TAETIGKEIT.NUMMER"
        uchSQL(uchTaetigKeit, StrSQL)

    End Sub
    ''' <summary>
    ''' Projects: with no order, all projects with UNZULASSIG = 0 under the ACL filter; with an
    ''' order, only its assigned projects with UNZULASSIG = 0, without the ACL filter.
    ''' </summary>
    Private Sub uchProjekt_ValueDataSource() Handles uchProjekt.ValueDataSource


        Dim StrSQL As String = ""

        If uchAuftrag_Kopf.ValueID = "" Then
            ' Mid from position 6 drops the first five characters of the string ACL returns; the
            ' rest becomes the second alternative of the OR, so projects with no ID_ACL pass the
            ' ACL test.
            StrSQL = "Select T_KLR_PROJEKT.ID, T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG " _
                        & "FROM T_KLR_PROJEKT " _
                        & "WHERE T_KLR_PROJEKT.UNZULASSIG = 0 " _
                        & "And (T_KLR_PROJEKT.ID_ACL Is NULL Or " & Mid(ACL("T_KLR_PROJEKT", IdAcl), 6) & ") " _
                        & "ORDER BY T_KLR_PROJEKT.LDNR"
        Else
            ' This branch runs only with a non-empty order ID, so no leading zero is put before
            ' Val.
            StrSQL = "Select T_KLR_PROJEKT.ID,  T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG " _
                    & "FROM T_KLR_PROJEKT " _
                    & "INNER JOIN AUFTRAG_T_KLR_PROJEKT " _
                    & "On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID " _
                    & "WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & Val(uchAuftrag_Kopf.ValueID) _
                    & " And T_KLR_PROJEKT.UNZULASSIG = 0 " _
                    & "ORDER BY T_KLR_PROJEKT.LDNR"
        End If

        uchSQL(uchProjekt, StrSQL)

    End Sub
    ''' <summary>
    ''' Revenue groups linked to the current order, ordered by NUMMER.
    ''' </summary>
    Private Sub uchErloesGruppe_ValueDataSource() Handles uchErloesGruppe.ValueDataSource

        Dim StrSQL As String =
            "SELECT T_KLR_ERLOESGRUPPE.ID,  T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG As KURZ " _
                & "FROM T_KLR_ERLOESGRUPPE " _
                & "INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE " _
                & "On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF " _
                & "And AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID " _
                & "WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = 0" & Val(uchAuftrag_Kopf.ValueID) _
                & " ORDER BY T_KLR_ERLOESGRUPPE.NUMMER"
        uchSQL(uchErloesGruppe, StrSQL)

    End Sub
    ''' <summary>
    ''' Operation numbers follow the same two cases as uchProjekt: all permitted entries under the
    ''' ACL filter when no order is set, otherwise only those assigned to the order.
    ''' </summary>
    Private Sub uchBetriebsNr_ValueDataSource() Handles uchBetriebsNr.ValueDataSource

        Dim StrSQL As String = ""

        If uchAuftrag_Kopf.ValueID = "" Then
            StrSQL = " SELECT T_KLR_BETRIEBSNR.ID, T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG " _
                        & "FROM T_KLR_BETRIEBSNR " _
                        & "WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0 " _
                        & "And (T_KLR_BETRIEBSNR.ID_ACL Is NULL Or " & Mid(ACL("T_KLR_BETRIEBSNR", IdAcl), 6) & ") " _
                        & "ORDER BY T_KLR_BETRIEBSNR.LDNR"
        Else
            StrSQL = " SELECT T_KLR_BETRIEBSNR.ID,  T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG " _
                    & "FROM T_KLR_BETRIEBSNR " _
                    & "INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR " _
                    & "On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID " _
                    & "WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & Val(uchAuftrag_Kopf.ValueID) _
                    & " And T_KLR_BETRIEBSNR.UNZULASSIG = 0 " _
                    & "ORDER BY T_KLR_BETRIEBSNR.LDNR"
        End If

        uchSQL(uchBetriebsNr, StrSQL)

    End Sub

    Private Sub CalendarControl1_Click(sender As Object, e As EventArgs) Handles ccArbeitsZeit.Click

    End Sub


#Region "Kalender"
    ''' <summary>
    ''' Ctrl or Shift marks a selection made with a modifier key; the flag is read by the KeyUp
    ''' handler.
    ''' </summary>
    Private Sub CalendarControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles ccArbeitsZeit.KeyDown
        If e.Control Or e.Shift Then
            isPressKey = True
        End If

    End Sub
    ''' <summary>
    ''' Releasing a key after Ctrl or Shift refreshes the grid once and clears the flag; key
    ''' releases without a prior modifier do nothing.
    ''' </summary>
    Private Sub CalendarControl1_KeyUp(sender As Object, e As KeyEventArgs) Handles ccArbeitsZeit.KeyUp

        If (isPressKey = True) Then
            isPressKey = False
            RefreshGrid(0)
        End If
    End Sub


    ''' <summary>
    ''' Keeps MonatJahr on the first day of the month shown in the calendar. Day ranges are cleared
    ''' on a month change because GetFromWhere keeps only day numbers and pairs them with MonatJahr;
    ''' left in place, picking the 15th in one month and moving on would filter the 15th of the new
    ''' month.
    ''' </summary>
    Private Sub ccArbeitsZeit_EditValueChanged(sender As Object, e As EventArgs) Handles ccArbeitsZeit.EditValueChanged

        ' A cleared value is reset to MonatJahr, so the calendar does not stay empty.
        If ccArbeitsZeit.EditValue Is Nothing Then
            ccArbeitsZeit.EditValue = MonatJahr
            ccArbeitsZeit.SelectedRanges.Clear()

        ElseIf Not (MonatJahr.Month = ccArbeitsZeit.EditValue.Month _
                And MonatJahr.Year = ccArbeitsZeit.EditValue.year) Then
            ' DateSerial with day 1 stores the month start, so picking the 18th of a month stores
            ' the 1st of that month.
            MonatJahr = DateSerial(ccArbeitsZeit.EditValue.year, ccArbeitsZeit.EditValue.Month, 1)
            ccArbeitsZeit.SelectedRanges.Clear()
        End If

        ' The grid is refreshed on every value change, including when the month stays the same.
        RefreshGrid(0)

    End Sub
#End Region


    ''' <summary>
    ''' Opens the come/go entry form for the chosen worker and booking date; without a worker it
    ''' shows an error and stops.
    ''' </summary>
    Private Sub bbiKommGehen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKommGehen.ItemClick

        If (uchArbeiter.ValueID = "") Then
            ucMssgBox("Keine Arbeiter$", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim Kommen_gehen As New F_Zeit_Komm_Gehen
        ' The ID is prefixed with "0" before CInt, so "17" converts from "017" to 17.
        Kommen_gehen.Run(bolReadOnly, CInt("0" & uchArbeiter.ValueID), ucdBuchungsDatum.ValueDate)

    End Sub


    ''' <summary>
    ''' Returns " FROM ... WHERE ..." for one of three tables, filtered to the year and month of
    ''' MonatJahr and, when days are selected in the calendar, to those day numbers. Any other pTBL
    ''' gets an empty From and Where.
    ''' </summary>
    Private Function GetFromWhere(pTBL As String) As String
        Dim Where As String = ""
        Dim From As String = ""
        Dim Tage As String = ""

        ' Both ZEIT_ERFASSUNG variants start from whatever MainFromWhere leaves in From and Where
        ' for ZEITERFASSUNG under ID_ACL; ZEIT_KOMM_GEHEN starts from empty strings.
        If pTBL = "ZEIT_ERFASSUNG" Or pTBL = "SUMMENKONTROLLE" Then
            MainFromWhere("ZEITERFASSUNG", From, Where, ID_ACL)

        End If


        For i As Integer = 0 To ccArbeitsZeit.SelectedRanges.Count - 1
            ' Each selected range adds the day number of every day it covers. Single days on the
            ' 3rd and the 17th give "3,17".
            Dim Tag As Date = ccArbeitsZeit.SelectedRanges(i).StartDate.Date
            ' The body runs at least once, so each range adds its start day; the < test excludes
            ' the end date, so a range from midnight on the 3rd to midnight on the 5th adds "3,4".
            ' Overlapping ranges can repeat a day, which IN accepts.
            Do
                Tage = Tage & IIf(Tage = "", "", ",") & Tag.Day
                Tag = Tag.AddDays(1)
            Loop While Tag < ccArbeitsZeit.SelectedRanges(i).EndDate
        Next


        Select Case pTBL
            Case "ZEIT_ERFASSUNG", "SUMMENKONTROLLE"

                ' The month filter is added after MainFromWhere's condition, joined by And only
                ' when that condition is not empty.
                Where = Where & IIf(Where = "", "", " And ") & _
                    "YEAR(ZEIT_ERFASSUNG.DATUM_BUCHUNG) = " & MonatJahr.Year & " And MONTH(ZEIT_ERFASSUNG.DATUM_BUCHUNG) = " & MonatJahr.Month

                If Tage <> "" Then
                    Where = Where & " And DAY(ZEIT_ERFASSUNG.DATUM_BUCHUNG) In (" & Tage & ")"
                End If

                If pTBL = "ZEIT_ERFASSUNG" Then
                    ' GetFrom is called over a fixed set of TypGen numbers, each call receiving
                    ' the From built so far and its result replacing it.
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 3, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 9, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 10, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 11, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 14, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 15, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 16, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 17, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 18, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 19, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 20, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 22, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 26, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 47, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 48, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 50, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 53, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 55, From)
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 167, From)

                    ' TS sums MENGE per booking date, worker and type: 1 for a worker row whose
                    ' wage type has SUMME_STD and ARBEITSZEITKONTO set, 2 for a machine row with a
                    ' MASCHINEN wage type, 0 otherwise, where TAGESUMME is NULL since every summed
                    ' value is NULL. Joining back on the same keys gives each row its day total,
                    ' and reusing Where limits that total to rows passing the same filters. ARB,
                    ' MSCH and WK are grouped to one row per order, so they flag orders with
                    ' workers, machines or goods without multiplying rows.
                    From = From & " LEFT JOIN (Select ZEIT_ERFASSUNG.DATUM_BUCHUNG,ZEIT_ERFASSUNG.ID_ADR_ARB," _
                        & "(Case When ZEIT_ERFASSUNG.ID_ADR_ARB Is Not NULL And T_KLR_LOHNARTEN.SUMME_STD = 1 And T_KLR_LOHNARTEN.ARBEITSZEITKONTO = 1 Then 1 " _
                        & "When ZEIT_ERFASSUNG.ID_MASCHINENBUCH Is Not NULL And T_KLR_LOHNARTEN.MASCHINEN = 1 Then 2 Else 0 End) As TYP," _
                        & "SUM(Case When ZEIT_ERFASSUNG.ID_ADR_ARB Is Not NULL And T_KLR_LOHNARTEN.SUMME_STD = 1 And T_KLR_LOHNARTEN.ARBEITSZEITKONTO = 1 Then ZEIT_ERFASSUNG.MENGE " _
                        & "When ZEIT_ERFASSUNG.ID_MASCHINENBUCH Is Not NULL And T_KLR_LOHNARTEN.MASCHINEN = 1 Then ZEIT_ERFASSUNG.MENGE Else NULL End) As TAGESUMME " _
                        & "FROM ZEIT_ERFASSUNG " _
                        & "LEFT JOIN T_KLR_LOHNARTEN On T_KLR_LOHNARTEN.ID = ZEIT_ERFASSUNG.ID_T_KLR_LOHNARTEN " _
                        & "WHERE " & Where _
                        & " GROUP BY ZEIT_ERFASSUNG.DATUM_BUCHUNG,ZEIT_ERFASSUNG.ID_ADR_ARB," _
                        & "(Case When ZEIT_ERFASSUNG.ID_ADR_ARB Is Not NULL And T_KLR_LOHNARTEN.SUMME_STD = 1 And T_KLR_LOHNARTEN.ARBEITSZEITKONTO = 1 Then 1 " _
                        & "When ZEIT_ERFASSUNG.ID_MASCHINENBUCH Is Not NULL And T_KLR_LOHNARTEN.MASCHINEN = 1 Then 2 Else 0 End)) TS " _
                        & "On TS.DATUM_BUCHUNG = ZEIT_ERFASSUNG.DATUM_BUCHUNG And TS.ID_ADR_ARB = ZEIT_ERFASSUNG.ID_ADR_ARB " _
                        & "And TS.TYP = (Case When ZEIT_ERFASSUNG.ID_ADR_ARB Is Not NULL And T_KLR_LOHNARTEN.SUMME_STD = 1 And T_KLR_LOHNARTEN.ARBEITSZEITKONTO = 1 Then 1 " _
                        & "When ZEIT_ERFASSUNG.ID_MASCHINENBUCH Is Not NULL And T_KLR_LOHNARTEN.MASCHINEN = 1 Then 2 Else 0 End)" _
                        & " LEFT JOIN (Select ID_AUFTRAG_KOPF FROM AUFTRAG_ADR_ARB GROUP BY ID_AUFTRAG_KOPF) ARB On ARB.ID_AUFTRAG_KOPF = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" _
                        & " LEFT JOIN (Select ID_AUFTRAG_KOPF FROM AUFTRAG_MASCHINENBUCH GROUP BY ID_AUFTRAG_KOPF) MSCH On MSCH.ID_AUFTRAG_KOPF = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" _
                        & " LEFT JOIN (SELECT ID_AUFTRAG_KOPF FROM AUFTRAG_WAREN GROUP BY ID_AUFTRAG_KOPF) WK ON WK.ID_AUFTRAG_KOPF = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF"
                Else
                    ' The summary check joins entry 12 and keeps rows with no wage type or with
                    ' one counted in the working-time account with hours summed.
                    From = GetFrom(TypGen("ZEITERFASSUNG"), 12, From)
                    Where = Where & " And (T_KLR_LOHNARTEN.ID Is NULL Or (T_KLR_LOHNARTEN.ARBEITSZEITKONTO = 1 And T_KLR_LOHNARTEN.SUMME_STD = 1))"
                End If

            Case "ZEIT_KOMM_GEHEN"
                Where = Where & IIf(Where = "", "", " And ") & _
                           "YEAR(ZEIT_KOMM_GEHEN.DATUM_BUCHUNG) = " & MonatJahr.Year & " And MONTH(ZEIT_KOMM_GEHEN.DATUM_BUCHUNG) = " & MonatJahr.Month

                If Tage <> "" Then
                    Where = Where & " And DAY(ZEIT_KOMM_GEHEN.DATUM_BUCHUNG) In (" & Tage & ")"
                End If

                ' Come/go times use their own FROM with only the ACL join, and the ACL string is
                ' appended to Where without a separator.
                From = "ZEIT_KOMM_GEHEN" & " LEFT JOIN ACL On ACL.ID = ZEIT_KOMM_GEHEN.ID_ACL"
                Where = Where & ACL("ZEIT_KOMM_GEHEN", ID_ACL)
        End Select


        ' Where holds at least the month filter for each of the three tables, so the WHERE keyword
        ' is not left bare for them.
        Return " FROM " & From & " WHERE " & Where
    End Function

#Region "Summenkontrolle"
    ''' <summary>
    ''' Loads the summary grid: per worker short name and booking day, the booked MENGE, the come/go
    ''' hours STD and, for workers whose ADR_ARB_LOHN has KOMMEN_GEHEN = 1, their difference DIF;
    ''' other workers get DIF 0.
    ''' </summary>
    Private Sub RefreshSumme()

        ' UNION ALL matches columns by position, so the come/go sum lands in STD and column names
        ' come from the first SELECT. Hours are whole hours by integer division plus the remaining
        ' minutes over 60.0: 525 minutes gives 8 + 0.75 = 8.75; with MENGE 8 that day, DIF is
        ' -0.75. AAA is 1 when the day's entries carry a single wage type ID whose UNPRODUKTIV is
        ' 1.
        Dim StrSQL As String =
        "SELECT A.DATUM_BUCHUNG,ADR.KURZBEZEICHNUNG As ARB,SUM(A.MENGE) As MENGE, " _
            & "SUM(A.STD) As STD,CASE WHEN ADR_ARB_LOHN.KOMMEN_GEHEN = 1 THEN ISNULL(SUM(A.MENGE),0)-ISNULL(SUM(A.STD),0) ELSE 0 END As DIF, " _
            & "'Std' AS ME, MIN(A.ID_ZEIT_ERFASSUNG) AS ID_ZEIT_ERFASSUNG,MAX(A.AAA) AAA " _
        & "FROM " _
        & "(SELECT ZEIT_ERFASSUNG.ID_ADR_ARB,ZEIT_ERFASSUNG.DATUM_BUCHUNG,SUM(ZEIT_ERFASSUNG.MENGE) AS MENGE, NULL AS STD, MIN(ZEIT_ERFASSUNG.ID) AS ID_ZEIT_ERFASSUNG," _
        & "(CASE WHEN MIN(T_KLR_LOHNARTEN.ID) = MAX(T_KLR_LOHNARTEN.ID) AND MAX(CASE WHEN T_KLR_LOHNARTEN.UNPRODUKTIV = 1 THEN 1 ELSE 0 END) = 1 " _
        & "THEN 1 ELSE 0 END) AAA" _
        & GetFromWhere("SUMMENKONTROLLE") _
        & " GROUP BY ZEIT_ERFASSUNG.ID_ADR_ARB,ZEIT_ERFASSUNG.DATUM_BUCHUNG" _
        & " UNION ALL " _
        & "SELECT ZEIT_KOMM_GEHEN.ID_ADR_ARB, ZEIT_KOMM_GEHEN.DATUM_BUCHUNG, NULL, SUM(CAST(DATEDIFF(MINUTE,ZEIT_KOMM_GEHEN.KOMMEN,ZEIT_KOMM_GEHEN.GEHEN)/60 " _
        & "+ (DATEDIFF(MINUTE,ZEIT_KOMM_GEHEN.KOMMEN,ZEIT_KOMM_GEHEN.GEHEN) % 60) /60.0 as numeric(7,2))) AS SUMME, NULL,NULL" _
        & GetFromWhere("ZEIT_KOMM_GEHEN") _
        & " GROUP BY ZEIT_KOMM_GEHEN.ID_ADR_ARB, ZEIT_KOMM_GEHEN.DATUM_BUCHUNG) A " _
        & "LEFT JOIN ADR ON ADR.ID = A.ID_ADR_ARB " _
        & "LEFT JOIN ADR_ARB_LOHN ON ADR_ARB_LOHN.ID_ADR = ADR.ID " _
        & "GROUP BY ADR.KURZBEZEICHNUNG, A.DATUM_BUCHUNG,ADR_ARB_LOHN.KOMMEN_GEHEN " _
        & "ORDER BY A.DATUM_BUCHUNG, ADR.KURZBEZEICHNUNG"

        ' C_Data.Table runs the query, and the columns are then set up from the returned field
        ' names.
        gcSummenKontrolle.DataSource = C_Data.Table(StrSQL)

        With gvSummenKontrolle

            ' The six shown fields get captions from the matching editors or ColString; any other
            ' field, such as ID_ZEIT_ERFASSUNG and AAA, stays in the data but is hidden and cannot
            ' be moved.
            For col As Integer = 0 To .Columns.Count - 1

                Select Case .Columns(col).FieldName

                    Case "DATUM_BUCHUNG"
                        .Columns(col).Caption = ucdBuchungsDatum.ValueCaption
                        .Columns(col).ColumnEdit = FormatColDate()

                    Case "ARB"
                        .Columns(col).Caption = uchArbeiter.ValueCaption

                    Case "MENGE"
                        .Columns(col).Caption = ucnMenge.ValueCaption
                        .Columns(col).ColumnEdit = FormatColNum("0.00")
                    Case "STD"
                        .Columns(col).Caption = bbiKommGehen.Caption
                        .Columns(col).ColumnEdit = FormatColNum("0.00")
                    Case "DIF"
                        .Columns(col).Caption = ColString("1670")
                        .Columns(col).ColumnEdit = FormatColNum("0.00")

                    Case "ME"
                        .Columns(col).Caption = ColString("344")
                    Case Else
                        .Columns(col).Visible = False
                        .Columns(col).OptionsColumn.AllowMove = False
                End Select

            Next

        End With

    End Sub
#End Region


    ''' <summary>
    ''' Every tab change enables the buttons; only the summary tab reloads its data, so it is
    ''' rebuilt from the current month and day selection each time it is opened.
    ''' </summary>
    Private Sub xtc_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged

        EnableButtons(True)

        Select Case xtcMain.SelectedTabPage.Name
            Case xtpArbeitsZeit.Name

            Case xtpSummenKontrolle.Name
                RefreshSumme()
        End Select

    End Sub

End Class
