' Shows a modal dialog for ordering geodata around a stored point and radius. Run reads the header
' record, checks the radius and a WGS84 bounding box, builds the service object, and fills in its
' price and preview before showing the dialog. The order button downloads and imports the geo
' files. Its import result is kept in a shared field, which Run returns once the dialog closes. In
' read-only mode ordering is disabled.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports ValvaLia

Public Class F_BEVService

    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Stays False unless the order handler reaches the import step, so closing the dialog without
    ''' ordering makes Run return False.
    ''' </summary>
    Private bolChange As Boolean
    Private ID_Kopf As Integer
    Private cBEVService As CalneRio.C_BEVService = Nothing
    ''' <summary>
    ''' The localized strings keyed "311" and "205" are the texts shown in the wait dialog.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(2, "205,311", "")

#Region " Init "

    Public Function Run(pReadOnly As Boolean, _ID_Kopf As Integer) As Boolean
        Dim boResult As Boolean = False
        bolReadOnly = pReadOnly
        ID_Kopf = _ID_Kopf

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim CAK As New CalneRio.C_FormAction(Me)
        CAK.InitCustomActionMenu()
        Dim dtBEV As DataTable = DorlaVex.C_Data.Table(String.Concat("SELECT GP.GEO.STAsText() as GEO_TEXT ,GP.GEO.STSrid  AS SRID,GP.GEO.STY AS COORD_Y ,GP.GEO.STX as COORD_X , BEV_ABFRAGEN_KOPF.RADIUS " &
                                                                       " FROM BEV_ABFRAGEN_KOPF " &
                                                                       " LEFT JOIN GEO_POSITION GP ON GP.ID = BEV_ABFRAGEN_KOPF.ID_GEO_POSITION" &
                                                                       " WHERE BEV_ABFRAGEN_KOPF.ID=0", CStr(_ID_Kopf)))

        ' A NULL radius gives "" through ToString, so a missing radius stops Run before any
        ' conversion.
        If dtBEV.Rows(0)("RADIUS").ToString() = "" Then
            C_MssgBox.Meldung("FE-G1-11{Radius muss gefüllt sein$.}", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' Converts the stored point from its own SRID to WGS84. The Y coordinate is passed before
        ' X.
        Dim Coord = New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(CStr(dtBEV.Rows(0)("COORD_Y")), CStr(dtBEV.Rows(0)("COORD_X"))), CInt(dtBEV.Rows(0)("SRID")))

        ' p_X holds the latitude and p_Y the longitude.
        Dim p_X As Decimal = CDec(Coord.Wgs84_Latit)
        Dim p_Y As Decimal = CDec(Coord.Wgs84_Longit)
        Dim p_Radius As Decimal = CDec(dtBEV.Rows(0)("RADIUS"))

        ' Rejects any point outside this latitude/longitude box. For example, latitude 45.9 fails
        ' the lower bound.
        If (p_X < 46.2534130138412 Or p_X > 49.0172762433533 Or
            p_Y < 9.46807492103876 Or p_Y > 17.4083247821552) Then
            C_MssgBox.Meldung("FE-G1-11{Koordinaten müssen für das Gebiet Österreich gültig sein$.}", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        dtBEV = Nothing 'für das Garbage Collector

        'Jetzt wird das Objekt BEVService definiert:
        WaitFormDialog.ShowForm(Me, CStr(ColString("311")), CStr(ColString("205")))
        ' The constructor runs while the wait dialog is shown, and its outcome is read afterwards
        ' through IsValid.
        cBEVService = New CalneRio.C_BEVService(ID_Kopf, p_X, p_Y, p_Radius)
        WaitFormDialog.CloseForm()

        If Not cBEVService.IsValid Then
            C_MssgBox.Meldung(String.Concat("FE-GL-37{", cBEVService.ErrMessage, "}"), ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' Formats the price as currency with two decimals in the current culture.
        lcPreisValue.Text = String.Format("{0:C2}", cBEVService.Price)
        peAbfrage.EditValue = cBEVService.PreviewImage

        EnableButtons(Not bolReadOnly)

        'Dialog
        C_Position.LoadFormDX(Me)
        ' Blocks until the dialog closes. bolChange then carries the result.
        ShowDialog()

        boResult = bolChange

        Return boResult
    End Function

#End Region

#Region " bbi_Actions "

    Private Sub EnableButtons(Value As Boolean)
        bbiBestellen.Enabled = Value
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiBestellen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBestellen.ItemClick

        If cBEVService Is Nothing Then Return

        ' Checks validity again before starting the download.
        If Not cBEVService.IsValid Then
            C_MssgBox.Meldung("FE-GL-37{Prüfung: " & cBEVService.ErrMessage & "}", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        WaitFormDialog.ShowForm(Me, CStr(ColString("311")), CStr(ColString("205")))
        Dim boResult As Boolean = cBEVService.GetGeoFiles()
        WaitFormDialog.CloseForm()

        If Not boResult Then
            C_MssgBox.Meldung("FE-GL-37{Geo: " & cBEVService.ErrMessage & "}", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        ' The import result becomes the value Run returns.
        bolChange = cBEVService.ImportsGeodata()
        Close()
    End Sub
#End Region

End Class
