' Opens the timber price-calculation dialog for one HAB_KOPF record. Run stores the id and
' read-only flag, reads the default currency and the header's saved options into ribbon controls,
' and loads the address categories and their assignments. It then creates the session temp tables
' #PREIS_RECH and #HRD and calls LoadHRD before it fills the grids and shows the form modally.
' Both temp tables are dropped only after ShowDialog returns. EnableButtons switches between view
' and edit mode, and RefreshKopf and RefreshHabLosKopf fill the two summary grids.
Imports MidetorAI
Imports MidetorAI.C_CHATGPT
Imports ObraBex
Imports ObneZo.C_Controls
Imports CalneRio
Imports JaldeRio
Imports LanreTo
Imports MidetorLocCore
Imports DorlaVex

''' <summary> Preiskalkulation Holzeinkauf </summary>
Partial Public Class F_HAB_Preiskalkulation
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Initialisiert einen neuen Preiskalkulation-Formularviewer
    ''' </summary>
    Public Function Run(pIdHabKopf As Integer, pReadOnly As Boolean) As Boolean
        Dim result = False

        IdHabKopf = pIdHabKopf
        bolReadOnly = pReadOnly
        ' bolLoad stays True through all of the setup below and is cleared only after the grids
        ' and buttons are filled, just before the dialog opens.
        bolLoad = True
        'Bescheid f?r KI
        '--------------------------------------------------------------
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        '--------------------------------------------------------------
        AllowSeeAusgangRechData = Not C_AppSettings.GetAppSettings(Of Boolean)("AUSGANGSRECHNUNG_DEAKTIVE")
        Dim dtWaehrung As DataTable
        Dim strSQL As String
        ' If no currency is flagged as standard, the id falls back to 0 and the code to an empty
        ' string; if several are flagged, the first row returned wins.
        dtWaehrung = C_Data.Table("SELECT ID,KURZ FROM T_WAEHRUNG WHERE STANDART = 1")
        If dtWaehrung.Rows.Count = 0 Then
            strWahrung = ""
            IdT_Waehrung = 0
        Else
            IdT_Waehrung = CType(dtWaehrung.Rows(0)("ID"), Integer)
            strWahrung = dtWaehrung.Rows(0)("KURZ").ToString
        End If
        dtWaehrung = Nothing
        strSQL = "SELECT HAB_KOPF.ID_ACL,HAB_KOPF.PREISKALK_LANGE,HAB_KOPF.PREISKALK_SCHLAG,HAB_KOPF.PREISKALK_RUCK,HAB_KOPF.PREISKALK_FIXBETRAG FROM HAB_KOPF WHERE HAB_KOPF.ID = " & IdHabKopf
        ' The header row must exist, because Rows(0) on an empty result throws.
        Dim dr As DataRow = C_Data.Table(strSQL).Rows(0)
        ' Prefixing "0" turns a NULL ID_ACL, which reads as an empty string, into 0, while for
        ' example 17 becomes "017" and still parses as 17.
        IdAcl = CType("0" & dr("ID_ACL").ToString, Integer)

        ' Bit columns read as True or False text, which the conversion accepts, so these flags are
        ' expected to be non-NULL.
        btsiLange.Checked = CType(dr("PREISKALK_LANGE").ToString, Boolean)
        bciSchlag.Checked = CType(dr("PREISKALK_SCHLAG").ToString, Boolean)
        bciRuck.Checked = CType(dr("PREISKALK_RUCK").ToString, Boolean)
        beiFixBetrag.EditValue = dr("PREISKALK_FIXBETRAG")

        dr = Nothing

        ' VISCOL is a constant bit set to 1 on every loaded category row, and the rows are ordered
        ' by LDNR.
        strSQL = " SELECT T_KAT_ADRESS.ID,T_KAT_ADRESS.LANG,T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,T_KAT_ADRESS.IST_PREISKALK_NICHT_ANZEIGEN,T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN, CAST(1 as bit) VISCOL FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1 ORDER BY T_KAT_ADRESS.LDNR"
        dtKa = C_Data.Table(strSQL)
        ' Only assignments for this header are loaded, limited to the same allowed invoice
        ' categories as dtKa, and a NULL IST_AUSGANGSRECHNUNG reads as 0.
        strSQL = "SELECT TSP.ID_T_KAT_ADRESS,TSP.ID_T_HABART, ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG  FROM HAB_KOPF_KAT_ADRESS_HABART TSP  " &
            " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = TSP.ID_T_KAT_ADRESS AND T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1 " &
            " WHERE TSP.ID_HAB_KOPF = " & IdHabKopf
        dtKH = C_Data.Table(strSQL)
        ' The CASE takes the quantity column that matches the invoice line's unit. For example, a
        ' unit flagged FM sums KUBATUR and one flagged RM sums MENGE_RM. A unit equal to the HAB's
        ' own unit sums MENGE, and anything else gives NULL, which SUM skips. Cancelled invoices,
        ' those with DATUM_STORNO set, are left out.
        strSQL = "CREATE TABLE #PREIS_RECH (ID_HAB int,ID_T_KAT_ADRESS int,MENGE numeric(10,3),ID_T_ME int,PREIS_EINH numeric(10,2),ID_T_WAEHRUNG int,KURS numeric(10,4))" & vbNewLine &
                 "INSERT INTO #PREIS_RECH (ID_HAB,ID_T_KAT_ADRESS,MENGE,ID_T_ME,PREIS_EINH,ID_T_WAEHRUNG,KURS) " & vbNewLine & " SELECT HAB.ID AS ID_HAB,RECH_KOPF.ID_T_KAT_ADRESS,SUM(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END) AS MENGE,RECH_HOLZ.ID_T_ME,RECH_HOLZ.PREIS_EINH,RECH_KOPF.ID_T_WAEHRUNG,RECH_KOPF.KURS FROM HAB INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID = RECH_HOLZ_HAB.ID_RECH_HOLZ LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL WHERE HAB.ID_HAB_KOPF = " & IdHabKopf &
                 " GROUP BY HAB.ID,RECH_KOPF.ID_T_KAT_ADRESS,RECH_HOLZ.ID_T_ME,RECH_HOLZ.PREIS_EINH,RECH_KOPF.ID_T_WAEHRUNG,RECH_KOPF.KURS" & vbNewLine &
                 "CREATE TABLE #HRD (ID int,ID_HAB int,ID_T_KAT_ADRESS int,ID_T_ME int,PREIS_EINH numeric(10,2),ABSCH_PRE_EIN  numeric(10,2))"
        C_Data.ExecuteSQL(strSQL)
        ' LoadHRD is called only after the batch above has created #HRD.
        LoadHRD()
        Dim dt As DataTable
        ' If no category has this TYP, the caption falls back to the type code itself.
        dt = C_Data.Table("SELECT LANG FROM T_KAT_ADRESS WHERE TYP = 'SCHLAG'")
        If dt.Rows.Count = 0 Then
            bciSchlag.Caption = "SCHLAG"
        Else
            bciSchlag.Caption = dt.Rows(0)(0).ToString
        End If
        dt = Nothing

        dt = C_Data.Table("SELECT LANG FROM T_KAT_ADRESS WHERE TYP = 'RUCKR'")
        If dt.Rows.Count = 0 Then
            bciRuck.Caption = "RUCKR"
        Else
            bciRuck.Caption = dt.Rows(0)(0).ToString
        End If
        dt = Nothing

        'Im Rahmen Umsetzung Aufgabe 16912
        Dim myModifiedText As String = colString("2163")
        dt = C_Data.Table("SELECT LANG FROM T_KAT_ADRESS WHERE ID IN (SELECT MIN(ID) FROM T_KAT_ADRESS WHERE IST_AUSGANGSRECHNUNG = 1)")
        ' MIN over no rows yields NULL, so IN matches nothing and the count is 0.
        If dt.Rows.Count = 1 Then
            myModifiedText = myModifiedText.Replace("{0}", dt.Rows(0)(0).ToString)
        Else
            myModifiedText = ""
        End If
        dt = Nothing
        Dim dtW As DataTable = C_Data.Table("SELECT LANG FROM T_KAT_ADRESS WHERE ID IN (SELECT MIN(ID) FROM T_KAT_ADRESS WHERE IST_WALDBESITZER=1)")
        If myModifiedText = "" Or dtW.Rows.Count = 0 Then
            myModifiedText = ""
        Else
            myModifiedText = myModifiedText.Replace("{1}", dtW.Rows(0)(0).ToString)
        End If
        dtW = Nothing

        If myModifiedText = "" Then
            bbiKopiere.Enabled = False
            ' Tag "1" keeps the copy button disabled in EnableButtons even in view mode, while Tag
            ' "0" lets it follow the mode.
            bbiKopiere.Tag = "1" 'keine Lsg
            bbiKopiere.Caption = "Kopiere"
        Else
            bbiKopiere.Enabled = True
            bbiKopiere.Tag = "0"
        End If

        beiTextFixbetrag.EditValue = C_Loc.MeldungText("IN-HE-13")

        LoadGrid()
        RefreshKopf()
        RefreshHabLosKopf()
        RefreshHab()
        RefreshDef()
        EnableButtons(True)
        bolChange = False
        bolLoad = False
        ' ShowDialog blocks until the form closes, so the temp tables remain available for the
        ' whole time the dialog is open.
        ShowDialog()
        C_Data.ExecuteSQL("DROP TABLE #PREIS_RECH")
        C_Data.ExecuteSQL("DROP TABLE #HRD")
        Return result
    End Function

    ''' <summary>
    ''' True means view mode, where edit, copy, contract, series change and close are enabled, save
    ''' and cancel are disabled, and abgvEdit is read-only. False reverses this, and copy then stays
    ''' disabled.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        bbiBearbeiten.Enabled = Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiKopiere.Enabled = Value AndAlso bbiKopiere.Tag = "0"
        bbiVertrag.Enabled = Value
        bbiSerienanderung.Enabled = Value
        bbiClose.Enabled = Value

        For loopTo As Integer = 0 To xtcMain.TabPages.Count - 1
            ' The selected tab keeps its state, while every other tab is disabled in edit mode so
            ' the user cannot switch pages.
            If xtcMain.SelectedTabPageIndex <> loopTo Then xtcMain.TabPages(loopTo).PageEnabled = Value
        Next

        abgvEdit.OptionsBehavior.Editable = Not Value
    End Sub

    Private Sub RefreshKopf()
        Dim strSQL As String
        ' The LEFT JOIN keeps a header that has no HAB rows, in which case STK and KUBATUR come
        ' back NULL.
        strSQL = "SELECT HAB_KOPF.NAME,SUM(HAB.STK) AS STK,SUM(HAB.KUBATUR) AS KUBATUR FROM HAB_KOPF LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID WHERE HAB_KOPF.ID = " & IdHabKopf & " GROUP BY HAB_KOPF.NAME"
        gcKopf.DataSource = C_Data.Table(strSQL)

        With gvKopf
            ' Only the name, count and volume columns stay visible, and each gets a localized
            ' caption.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NAME"
                        .Columns(i).Caption = colString2("432")
                    Case "STK"
                        .Columns(i).Caption = colString2("573")
                    Case "KUBATUR"
                        .Columns(i).Caption = colString2("576")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub

    Private Sub RefreshHabLosKopf()
        Dim strSQL As String
        ' HAB rows without a lot form one group with a NULL ID and LOSNR. The ID column is queried
        ' but hidden below.
        strSQL = "SELECT HAB_LOS_KOPF.ID,HAB_LOS_KOPF.LOSNR,SUM(HAB.STK) AS STK,SUM(HAB.KUBATUR) AS KUBATUR FROM HAB_KOPF LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB_KOPF.ID = " & IdHabKopf & " GROUP BY HAB_LOS_KOPF.ID,HAB_LOS_KOPF.LOSNR ORDER BY HAB_LOS_KOPF.LOSNR"
        gcLosdaten.DataSource = C_Data.Table(strSQL)

        With gvLosdaten
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "LOSNR"
                        .Columns(i).Caption = colString2("542")
                    Case "STK"
                        .Columns(i).Caption = colString2("573")
                    Case "KUBATUR"
                        .Columns(i).Caption = colString2("576")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
End Class
