' Loads the data for a weekly scheduling plan and writes changes back. The getDS_* methods return
' DataTables with the working days of a week, the open orders, the addresses with a wage group in
' that week, and the plan entries themselves. Each plan table also holds one 'BEM' remark row per
' working day, with ID -1 to -5. PlanData_Bemerkung edits a remark and marks the item Modified,
' and SavePlan later maps those negative IDs back to the BEMERKUNG1..5 columns inside one
' transaction. LanviVo.C_SharedData.ID_ACL scopes the order and address lists and keys every week
' remark record.
Imports System.Collections.Generic
Imports System.Data
Imports System.Globalization
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient
Imports Microsoft.VisualBasic.CompilerServices
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports MidetorNGgen

Public Class C_TerminPlan

    Public Shared Function getDS_WeekDay(ByVal datumPlan As Date) As DataTable
        Dim sqlCmd As String = String.Format("SELECT * FROM dbo.f_midetor_WORKING_WEEK_DAYS('{0:yyyy-MM-dd}')", datumPlan)
        Return C_Data.Table(sqlCmd)
    End Function

    ' Jahr + Kalenderwoche zu einem Datum ermitteln
    Private Shared Function GetJahrWoche(ByVal datumPlan As Date) As (Integer, Integer)
        Dim jahr As Integer = datumPlan.Year()
        Dim woche As Integer = DatePart(DateInterval.WeekOfYear, datumPlan, vbMonday, FirstWeekOfYear.FirstFourDays)
        Return (jahr, woche)
    End Function

    ''' <summary>
    ''' Lists every order not yet closed (DATUM_ABSCHLIESEN IS NULL) that the ACL fragment lets
    ''' through. A fixed ID_ADR of 0 and TYP 'AUFTRAG' give these rows the same column names that
    ''' the plan rows use. datumPlan does not enter the query.
    ''' </summary>
    Public Shared Function getDS_Auftrag(ByVal datumPlan As Date) As DataTable
        Dim sqlCmd As String
        sqlCmd &= " SELECT AUFTRAG_KOPF.ID " _
        & " ,0 AS ID_ADR " _
        & ",AUFTRAG_KOPF.ID AS ID_AUFTRAG_KOPF " _
        & ",'AUFTRAG' AS TYP " _
        & ",AUFTRAG_KOPF.NUMMER [CAPTION] " _
        & ",AUFTRAG_KOPF.NAME  [Name] " _
        & ", CONVERT(nvarchar(10),A.DATUM_PLAN,104)  [Zuletzt verwendet] " _
        & demoGetColorColumn("AUFTRAG_KOPF.ID")
        sqlCmd += " FROM  AUFTRAG_KOPF "
        sqlCmd += " LEFT JOIN (SELECT MAX(DATUM_PLAN) DATUM_PLAN,ID_AUFTRAG_KOPF FROM TERMIN_PLAN GROUP BY ID_AUFTRAG_KOPF) A ON A.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID "
        sqlCmd += " WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL "
        sqlCmd += MidetorNGgen.C_Selection.ACL("AUFTRAG_KOPF", LanviVo.C_SharedData.ID_ACL)
        ' In SQL Server, NULL sorts last under DESC, so recently planned orders come first and
        ' never-planned orders follow, each group ordered by NUMMER.
        sqlCmd += " ORDER BY A.DATUM_PLAN DESC,AUFTRAG_KOPF.NUMMER"

        Return C_Data.Table(sqlCmd)
    End Function

    ''' <summary>
    ''' Returns active addresses (UNZULASSIG = 0) that pass the ACL_ORG filter and have at least one
    ''' wage group row covering at least one working day of the week. DISTINCT collapses addresses
    ''' that match through several wage group rows.
    ''' </summary>
    Public Shared Function getDS_Arbeiter(ByVal datumPlan As Date) As DataTable
        Dim sqlCmd As String

        ' The batch first fills a table variable with the working days of the plan week, so the
        ' EXISTS subquery can join against them.
        sqlCmd += " Declare @TBL_DAYS  table (WEEK_DAY date, WEEK_NR INT) " _
         + " INSERT INTO @TBL_DAYS " _
         + " SELECT M.WEEK_DAY, M.WEEK_NR" _
         + String.Format(" FROM dbo.f_midetor_WORKING_WEEK_DAYS('{0:yyyy-MM-dd}') M", datumPlan)

        sqlCmd += "  SELECT DISTINCT  " _
           + " ADR.ID " _
           + " ,ADR.KURZBEZEICHNUNG [CAPTION] " _
           + ",ADR.NAME  [Name] " _
           + "FROM ADR  " _
           + " WHERE ADR.UNZULASSIG = 0 "
        sqlCmd += C_Selection.ACL_ORG("ADR", LanviVo.C_SharedData.ID_ACL)
        sqlCmd += " AND  EXISTS (SELECT 1 " _
        + " FROM ADR_ARB_LOHN_LOHNGRUPPE L "
        ' A wage group with no DATUM_BIS counts as running until one year from now. For example,
        ' DATUM_VON on the Wednesday and DATUM_BIS NULL matches the Wednesday and every later
        ' working day of that week.
        sqlCmd += String.Format(" INNER JOIN @TBL_DAYS WD ON WD.WEEK_DAY BETWEEN L.DATUM_VON AND ISNULL(L.DATUM_BIS, '{0:yyyy-MM-dd}')", Now.AddYears(1))
        sqlCmd += "  WHERE L.ID_ADR = ADR.ID  " _
            + ") "

        Return C_Data.Table(sqlCmd)
    End Function


    ''' <summary>
    ''' Builds a leading-comma COLOR column that picks a fixed hex colour from the field value
    ''' modulo 5. For example, ID 7 gives 7 % 5 = 2 and the second colour, while ID 10 gives 0 and
    ''' NULL. The field name is inserted into the SQL unchanged.
    ''' </summary>
    Private Shared Function demoGetColorColumn(ByVal fieldName As String)
        Return String.Format(" , [COLOR] = CASE WHEN {0} % 5 = 1 THEN '#D5573B'
            WHEN {1} % 5 = 2 THEN '#885053'
            WHEN {2} % 5 = 3 THEN '#777DA7'
            WHEN {3} % 5 = 4 THEN '#94C9A9'
            WHEN {4} % 5 = 5 THEN '#C6ECAE'
            ELSE NULL END ", fieldName, fieldName, fieldName, fieldName, fieldName)
    End Function

    ''' <summary>
    ''' Returns all plan entries of the week for every address, plus one remark row per working day.
    ''' The week's days are put into #DAYS once, and both halves of the UNION ALL join against it.
    ''' </summary>
    Public Shared Function getDS_PlanAll(ByVal datumPlan As Date) As DataTable
        Dim jahrWoche As (Integer, Integer) = GetJahrWoche(datumPlan)
        Dim jahr As Integer = jahrWoche.Item1
        Dim woche As Integer = jahrWoche.Item2

        ' The CASTs and the column order keep both UNION ALL halves at nine matching columns. Each
        ' day row gets ID = -WEEK_NR and reads the column BEMERKUNG<WEEK_NR>; for example, WEEK_NR
        ' 3 gives ID -3 and BEMERKUNG3. Because of the LEFT JOIN, each day still yields a row with
        ' a NULL remark when no TERMIN_PLAN_BEM record exists for the ACL, year and week.
        Dim sqlCmd As String = String.Format("SELECT WEEK_DAY, WEEK_NR
            INTO #DAYS
            FROM dbo.f_midetor_WORKING_WEEK_DAYS('{0:yyyy-MM-dd}')

            SELECT TERMIN_PLAN.ID,
                   TERMIN_PLAN.ID_ADR,
                   TERMIN_PLAN.ID_AUFTRAG_KOPF ,
                   'AUFTRAG' AS TYP,
                   AUFTRAG_KOPF.NUMMER AS CAPTION,
                   CAST(NULL AS NVARCHAR(2000)) AS BEMERKUNG,
                   TERMIN_PLAN.DATUM_PLAN,
                   AUFTRAG_KOPF.NAME AS [Name]
                   {1}
            FROM TERMIN_PLAN
            INNER JOIN #DAYS ON #DAYS.WEEK_DAY = TERMIN_PLAN.DATUM_PLAN
            INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = TERMIN_PLAN.ID_AUFTRAG_KOPF

            UNION ALL

            SELECT -#DAYS.WEEK_NR,
                   0,
                   0,
                   'BEM',
                   '',
                   CASE #DAYS.WEEK_NR
                       WHEN 1 THEN BEM.BEMERKUNG1
                       WHEN 2 THEN BEM.BEMERKUNG2
                       WHEN 3 THEN BEM.BEMERKUNG3
                       WHEN 4 THEN BEM.BEMERKUNG4
                       WHEN 5 THEN BEM.BEMERKUNG5
                   END,
                   #DAYS.WEEK_DAY,
                   CAST(NULL AS NVARCHAR(200)),
                   CAST(NULL AS NVARCHAR(20))
            FROM #DAYS
            LEFT JOIN TERMIN_PLAN_BEM BEM ON BEM.ID_ACL = @pIdAcl AND BEM.JAHR = {2} AND BEM.WOCHE = {3}
            DROP TABLE #DAYS", datumPlan, demoGetColorColumn("TERMIN_PLAN.ID_AUFTRAG_KOPF"), jahr, woche)
        Return C_Data.Table(sqlCmd, {C_Data.ParBindInt32("pIdAcl", LanviVo.C_SharedData.ID_ACL)})
    End Function

    ''' <summary>
    ''' Same row shape as getDS_PlanAll, but the order rows are limited to pIdAdr and COLOR is
    ''' always NULL. The day remark rows are not filtered by address, so every address's table
    ''' contains the same week remarks.
    ''' </summary>
    Public Shared Function getDS_PlanAdr(ByVal datumPlan As Date, ByVal pIdAdr As Integer) As DataTable
        Dim jahrWoche As (Integer, Integer) = GetJahrWoche(datumPlan)
        Dim jahr As Integer = jahrWoche.Item1
        Dim woche As Integer = jahrWoche.Item2

        Dim sqlCmd As String = "
            SELECT WEEK_DAY, WEEK_NR
            INTO #DAYS
            FROM dbo.f_midetor_WORKING_WEEK_DAYS(@pDatum)

            SELECT TERMIN_PLAN.ID,
                   TERMIN_PLAN.ID_ADR,
                   TERMIN_PLAN.ID_AUFTRAG_KOPF,
                   'AUFTRAG' AS TYP,
                   AUFTRAG_KOPF.NUMMER AS CAPTION,
                   CAST(NULL AS NVARCHAR(2000)) AS BEMERKUNG,
                   TERMIN_PLAN.DATUM_PLAN,
                   AUFTRAG_KOPF.NAME AS NAME,
                   CAST(NULL AS NVARCHAR(20)) AS COLOR
            FROM TERMIN_PLAN
            INNER JOIN #DAYS ON #DAYS.WEEK_DAY = TERMIN_PLAN.DATUM_PLAN
            INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = TERMIN_PLAN.ID_AUFTRAG_KOPF
            WHERE TERMIN_PLAN.ID_ADR = @pIdAdr

            UNION ALL

            SELECT -#DAYS.WEEK_NR,
                   0,
                   0,
                   'BEM',
                   '',
                   CASE #DAYS.WEEK_NR
                       WHEN 1 THEN BEM.BEMERKUNG1
                       WHEN 2 THEN BEM.BEMERKUNG2
                       WHEN 3 THEN BEM.BEMERKUNG3
                       WHEN 4 THEN BEM.BEMERKUNG4
                       WHEN 5 THEN BEM.BEMERKUNG5
                   END,
                   #DAYS.WEEK_DAY,
                   CAST(NULL AS NVARCHAR(200)),
                   CAST(NULL AS NVARCHAR(20))
            FROM #DAYS
            LEFT JOIN TERMIN_PLAN_BEM BEM
                   ON BEM.ID_ACL = @pIdAcl AND BEM.JAHR = @pJahr AND BEM.WOCHE = @pWoche

            DROP TABLE #DAYS
        "
        Dim pList As SqlParameter() = {
            C_Data.ParBindDate("pDatum", datumPlan),
            C_Data.ParBindInt32("pIdAdr", pIdAdr),
            C_Data.ParBindInt32("pIdAcl", LanviVo.C_SharedData.ID_ACL),
            C_Data.ParBindInt32("pJahr", jahr),
            C_Data.ParBindInt32("pWoche", woche)
        }
        Return C_Data.Table(sqlCmd, pList)
    End Function

    ''' <summary>
    ''' Reads the week-level remark for the current ACL and week. A missing record and a NULL value
    ''' both come back as an empty string.
    ''' </summary>
    Public Shared Function getWeekBemerkung(ByVal datumPlan As Date) As String
        Dim jahrWoche As (Integer, Integer) = GetJahrWoche(datumPlan)
        Dim sqlCmd As String = "SELECT BEMERKUNG FROM TERMIN_PLAN_BEM WHERE ID_ACL = @pIdAcl AND JAHR = @pJahr AND WOCHE = @pWoche"
        Dim pList As SqlParameter() = {
            C_Data.ParBindInt32("pIdAcl", LanviVo.C_SharedData.ID_ACL),
            C_Data.ParBindInt32("pJahr", jahrWoche.Item1),
            C_Data.ParBindInt32("pWoche", jahrWoche.Item2)
        }
        Dim result = C_Data.Table(sqlCmd, pList)
        If (result.Rows.Count = 0 OrElse IsDBNull(result.Rows(0)("BEMERKUNG"))) Then
            Return ""
        Else
            Return result.Rows(0)("BEMERKUNG").ToString()
        End If
    End Function


    ''' <summary>
    ''' Inserts the entry only if no row with the same address, date and order exists. OUTPUT
    ''' INSERTED.ID then returns a one-row table with the new key. When a duplicate exists, nothing
    ''' is inserted, the table is empty and Nothing is returned. DatumPlan must hold a value,
    ''' because .Value is read.
    ''' </summary>
    Private Shared Function PlanItem_Insert(ByVal pPlan As PlanItem) As Integer?
        Dim dt As DataTable = C_Data.Table(
            String.Format("
            IF NOT EXISTS (SELECT 1 FROM TERMIN_PLAN WHERE ID_ADR = {0} AND DATUM_PLAN = {1} AND ID_AUFTRAG_KOPF = {2})
                INSERT INTO TERMIN_PLAN (ID_ADR, DATUM_PLAN, ID_AUFTRAG_KOPF) OUTPUT INSERTED.ID VALUES ({3}, {4}, {5})
        ", pPlan.ID_Adr, c_format.TransDate_toSQL(pPlan.DatumPlan.Value), pPlan.ID_Auftrag, pPlan.ID_Adr, c_format.TransDate_toSQL(pPlan.DatumPlan.Value), pPlan.ID_Auftrag)
        )
        If (dt.Rows.Count = 0) Then
            Return Nothing
        Else
            Return CInt(dt.Rows(0)("ID"))
        End If
    End Function

    ''' <summary>
    ''' Writes only DATUM_PLAN. ID_ADR and ID_AUFTRAG_KOPF are used just to check that no other row
    ''' already has the same address, date and order. If one does, nothing is written and no error
    ''' is raised.
    ''' </summary>
    Private Shared Sub PlanItem_Update(ByVal pPlan As PlanItem)
        C_Data.ExecuteSQL(
            String.Format("
            IF NOT EXISTS (SELECT 1 FROM TERMIN_PLAN WHERE ID <> {0} AND ID_ADR = {1} AND DATUM_PLAN = {2} AND ID_AUFTRAG_KOPF = {3})
                UPDATE TERMIN_PLAN SET DATUM_PLAN = {4} WHERE ID = {5}
        ", pPlan.ID, pPlan.ID_Adr, c_format.TransDate_toSQL(pPlan.DatumPlan.Value), pPlan.ID_Auftrag, c_format.TransDate_toSQL(pPlan.DatumPlan.Value), pPlan.ID)
        )
    End Sub

    Private Shared Sub PlanItem_Delete(ByVal pPlan As PlanItem)
        C_Data.ExecuteSQL(String.Format("DELETE FROM TERMIN_PLAN WHERE ID = {0}", pPlan.ID))
    End Sub

    Private Shared Sub PlanBemerkung_Save(ByVal datumPlan As Date, ByVal pWeekBemerkung As String, ByVal pDayItems As List(Of PlanItem))
        Dim jahrWoche As (Integer, Integer) = GetJahrWoche(datumPlan)
        Dim pBemerkung(4) As String
        For Each dayItem As PlanItem In pDayItems
            Dim dayNr As Integer = - dayItem.ID '(-1 to -5)
            If dayNr >= 1 AndAlso dayNr <= 5 Then _
                pBemerkung(dayNr - 1) = dayItem.Bemerkung
        Next

        ' Updates the existing record or inserts one, keyed by ACL, year and week. All six remark
        ' columns are always written, so a day missing from pDayItems is overwritten from its
        ' Nothing slot.
        C_Data.ExecuteSQL(
            "
            IF EXISTS (SELECT 1 FROM TERMIN_PLAN_BEM WHERE ID_ACL = @pIdAcl AND JAHR = @pJahr AND WOCHE = @pWoche)
                UPDATE TERMIN_PLAN_BEM
                SET BEMERKUNG = @pBem, BEMERKUNG1 = @pBem1, BEMERKUNG2 = @pBem2,
                    BEMERKUNG3 = @pBem3, BEMERKUNG4 = @pBem4, BEMERKUNG5 = @pBem5
                WHERE ID_ACL = @pIdAcl AND JAHR = @pJahr AND WOCHE = @pWoche
            ELSE
                INSERT INTO TERMIN_PLAN_BEM (ID_ACL, JAHR, WOCHE, BEMERKUNG, BEMERKUNG1, BEMERKUNG2, BEMERKUNG3, BEMERKUNG4, BEMERKUNG5)
                VALUES (@pIdAcl, @pJahr, @pWoche, @pBem, @pBem1, @pBem2, @pBem3, @pBem4, @pBem5)
        ",
            {C_Data.ParBindInt32("pIdAcl", LanviVo.C_SharedData.ID_ACL),
             C_Data.ParBindInt32("pJahr", jahrWoche.Item1),
             C_Data.ParBindInt32("pWoche", jahrWoche.Item2),
             C_Data.ParBindNVarCh("pBem", 2000, pWeekBemerkung, True),
             C_Data.ParBindNVarCh("pBem1", 2000, pBemerkung(0), True),
             C_Data.ParBindNVarCh("pBem2", 2000, pBemerkung(1), True),
             C_Data.ParBindNVarCh("pBem3", 2000, pBemerkung(2), True),
             C_Data.ParBindNVarCh("pBem4", 2000, pBemerkung(3), True),
             C_Data.ParBindNVarCh("pBem5", 2000, pBemerkung(4), True)
            }
        )
    End Sub

    ''' <summary>
    ''' Saves order items by their state and then the week and day remarks, all inside one
    ''' transaction. Any exception rolls back, shows the message and returns False. Item states in
    ''' the caller's list are changed as each step runs.
    ''' </summary>
    Public Shared Function SavePlan(ByVal datumPlan As Date, ByVal pPlanItems As List(Of PlanItem),
                             ByVal pWeekBemerkung As String, ByVal pWeekBemerkungChanged As Boolean) As Boolean
        C_Data.BeginTransaction()
        Try
            Dim itemsToRemove As New List(Of PlanItem)
            For Each plan As PlanItem In pPlanItems.Where(Function(pi) pi.Typ = PlanItemTyp.Auftrag)
                Select Case (plan.State)
                    Case PlanItemState.New_
                        ' Without a returned ID (a duplicate entry exists), the item keeps state
                        ' New_ and its old ID.
                        Dim ID As Integer? = PlanItem_Insert(plan)
                        If (ID.HasValue) Then
                            plan.ID = ID.Value
                            plan.State = PlanItemState.Unchanged
                        End If

                    Case PlanItemState.Modified
                        PlanItem_Update(plan)
                        plan.State = PlanItemState.Unchanged

                    Case PlanItemState.Deleted
                        PlanItem_Delete(plan)
                        itemsToRemove.Add(plan)

                End Select
            Next
            ' Deleted items are removed only after the loop, because removing from a List(Of T)
            ' while a For Each runs over it throws an InvalidOperationException.
            For Each plan As PlanItem In itemsToRemove
                pPlanItems.Remove(plan)
            Next

            Dim dayItems As List(Of PlanItem) = pPlanItems.Where(Function(pi) pi.Typ = PlanItemTyp.BemerkungDay).ToList()
            ' Remarks are written only when the week text changed or at least one day item is
            ' Modified. After a write, every day item is set to Unchanged.
            If (Not pWeekBemerkungChanged AndAlso Not dayItems.Any(Function(pi) pi.State = PlanItemState.Modified)) Then
                'No changes at all here
            Else
                PlanBemerkung_Save(datumPlan, pWeekBemerkung, dayItems)
                For Each dayItem In dayItems
                    dayItem.State = PlanItemState.Unchanged
                Next
            End If

            C_Data.Commit()
            Return True

        Catch ex As Exception
            C_Data.Rollback()
            C_MssgBox.ucMssgBox("Speicherfehler$:" & vbNewLine & ex.Message, ucMssgBoxTyp.Critical, "", "")
            Return False

        End Try
    End Function


    ''' <summary>
    ''' Shows a memo input box prefilled with the item's remark and stores the entered text. Cancel
    ''' returns False and changes nothing. Otherwise it returns True, even for unchanged text, and
    ''' an Unchanged item becomes Modified so that SavePlan will write it.
    ''' </summary>
    Public Shared Function PlanData_Bemerkung(ByVal pPlan As PlanItem) As Boolean
        Dim edtMemo As New MemoEdit
        ' 2000 matches the NVARCHAR(2000) size used for remarks in the queries and save
        ' parameters.
        edtMemo.Properties.MaxLength = 2000
        Dim caption As String = "Bemerkung"
        If (pPlan.Typ = PlanItemTyp.BemerkungDay) Then
            caption &= String.Format(" - Tag: [{0}] ", pPlan.DatumPlan.Value.ToString("dd.MM.yyyy"))
        Else
            caption &= String.Format(" - [{0}] ", pPlan.Caption)
        End If

        Dim inputBoxArgs = New XtraInputBoxArgs With {
            .Prompt = "Bemerkung hinzufügen"
        }
        inputBoxArgs.Caption = caption
        inputBoxArgs.Editor = edtMemo
        inputBoxArgs.Editor.Name = "EDITCONTROL"
        inputBoxArgs.DefaultButtonIndex = 0
        inputBoxArgs.DefaultResponse = pPlan.Bemerkung
        Dim result As Object = XtraInputBox.Show(inputBoxArgs)
        If (result Is Nothing) Then
            Return False
        End If
        ' New_ items keep their state here, so SavePlan still inserts them. Deleted items also
        ' keep their state.
        pPlan.Bemerkung = If(String.IsNullOrEmpty(result), "", result)
        If (pPlan.State = PlanItemState.Unchanged) Then
            pPlan.State = PlanItemState.Modified
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the parsed colour with alpha fixed at 40 out of 255, giving a translucent tile
    ''' background. For example, "10,20,30" becomes ARGB (40, 10, 20, 30). An empty or unparsable
    ''' format stays Color.Empty.
    ''' </summary>
    Public Shared Function getTileColorFromString(ByVal pColorName As String) As Color
        Dim baseColor As Color = getColorFromString(pColorName)
        If (baseColor = Color.Empty) Then
            Return Color.Empty
        Else
            Return Color.FromArgb(40, baseColor.R, baseColor.G, baseColor.B)
        End If
    End Function

    ''' <summary>
    ''' pColorName must not be Nothing, because it is trimmed first. Malformed hex digits or
    ''' numbers, and components outside 0..255, raise exceptions from Parse or FromArgb rather than
    ''' returning Color.Empty.
    ''' </summary>
    Public Shared Function getColorFromString(ByVal pColorName As String) As Color
        pColorName = pColorName.Trim()
        If (pColorName = "") Then Return Color.Empty

        ' 1.#RRGGBB or #AARRGGBB
        If pColorName.StartsWith("#") Then
            Dim hex = pColorName.Substring(1)
            If (hex.Length = 6) Then
                Dim r = Byte.Parse(hex.Substring(0, 2), NumberStyles.HexNumber)
                Dim g = Byte.Parse(hex.Substring(2, 2), NumberStyles.HexNumber)
                Dim b = Byte.Parse(hex.Substring(4, 2), NumberStyles.HexNumber)
                Return Color.FromArgb(r, g, b)
            ElseIf (hex.Length = 8) Then
                Dim a = Byte.Parse(hex.Substring(0, 2), NumberStyles.HexNumber)
                Dim r = Byte.Parse(hex.Substring(2, 2), NumberStyles.HexNumber)
                Dim g = Byte.Parse(hex.Substring(4, 2), NumberStyles.HexNumber)
                Dim b = Byte.Parse(hex.Substring(6, 2), NumberStyles.HexNumber)
                Return Color.FromArgb(a, r, g, b)
            End If
            ' A "#" value whose length is neither 6 nor 8 digits returns Empty and is not tried as
            ' another format.
            Return Color.Empty
        End If

        ' 2. r,g,b OR a,r,g,b
        If (pColorName.Contains(",")) Then
            Dim parts = pColorName.Split(","c)
            If (parts.Length = 3) Then
                Dim r = Integer.Parse(parts(0).Trim())
                Dim g = Integer.Parse(parts(1).Trim())
                Dim b = Integer.Parse(parts(2).Trim())
                Return Color.FromArgb(r, g, b)
            ElseIf (parts.Length = 4) Then
                Dim a = Integer.Parse(parts(0).Trim())
                Dim r = Integer.Parse(parts(1).Trim())
                Dim g = Integer.Parse(parts(2).Trim())
                Dim b = Integer.Parse(parts(3).Trim())
                Return Color.FromArgb(a, r, g, b)
            End If
            ' Comma-separated values need exactly 3 or 4 parts; any other count returns Empty.
            Return Color.Empty
        End If

        ' 3. Named Color
        Try
            ' Any other text is treated as a known colour name.
            Return Color.FromName(pColorName)
        Catch ex As Exception
            Return Color.Empty
        End Try
    End Function

End Class
