Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LanviVo.C_MssgBox
Imports LanviVo.ucMssgBoxTyp
Imports CalbeTra.ucColString
Imports JalviVia.C_GridDX
Imports JalviVia.C_Layout
Imports ValvaLia
Imports DorlaVex.C_Data
Imports CalneRio.C_Map


Partial Public Class F_A_T_QUASATOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' Sets the column Caption for the compared FieldName
    ' Read the value of the desired column caption
    Private Function ColumnGridCaption(ByRef pGridColumnByRef As DevExpress.XtraGrid.Columns.GridColumn) As Boolean
        Dim mReturn As Boolean = True
        ' <-------  only insert new code lines from this point ------->
        Select Case pGridColumnByRef.FieldName
            Case "ID"
                pGridColumnByRef.Caption = ucnID.ValueCaption
            Case "ACL_KURZ"
                pGridColumnByRef.Caption = uchACL.ValueCaption
            Case "ADR_LANG"
                pGridColumnByRef.Caption = uchWaldbesitzer.ValueCaption
            Case "WO1"
                pGridColumnByRef.Caption = uctWO1.ValueCaption
            Case "WO2"
                pGridColumnByRef.Caption = uctWO2.ValueCaption
            Case "WO3"
                pGridColumnByRef.Caption = uctWO3.ValueCaption
            Case "WO4"
                pGridColumnByRef.Caption = uctWO4.ValueCaption
            Case "WO5"
                pGridColumnByRef.Caption = uctWO5.ValueCaption
            Case "WO6"
                pGridColumnByRef.Caption = uctWO6.ValueCaption
            Case "ORTSNAME"
                pGridColumnByRef.Caption = uctOrtsname.ValueCaption
            Case "LANG"
                pGridColumnByRef.Caption = uctLang.ValueCaption
            Case "HEKTAR"
                pGridColumnByRef.Caption = ucnHektar.ValueCaption
                ' Hectares are shown with four decimals, so 1.5 displays as 1.5000.
                gvColumnFormat(pGridColumnByRef, "0.0000")
            Case "WO1_LANG"
                pGridColumnByRef.Caption = uctWO1LangName.ValueCaption
            Case "WO2_LANG"
                pGridColumnByRef.Caption = uctWO2LangName.ValueCaption
            Case "WO3_LANG"
                pGridColumnByRef.Caption = uctWO3LangName.ValueCaption
            Case "LDNR"
                pGridColumnByRef.Caption = ucnLDNR.ValueCaption
            Case "STANDART"
                pGridColumnByRef.Caption = uccStandart.ValueCaption
            Case "UNZULASSIG"
                pGridColumnByRef.Caption = uccUnzulassig.ValueCaption
            Case "NICHTHOLZBODEN"
                pGridColumnByRef.Caption = uccNichtholzboden.ValueCaption
            Case "UNPRODUKTIV"
                pGridColumnByRef.Caption = uccUnproduktiv.ValueCaption
            Case "IST_GEO"
                pGridColumnByRef.Caption = CStr(ColString("989"))
            Case "GEO_CNT"
                pGridColumnByRef.Caption = CStr(ColString("3466"))
            Case "FREIDATUM1"
                pGridColumnByRef.Caption = ucdFreiDatum1.ValueCaption
            Case "FREIDATUM2"
                pGridColumnByRef.Caption = ucdFreiDatum2.ValueCaption
            Case "FREIDATUM3"
                pGridColumnByRef.Caption = ucdFreiDatum3.ValueCaption
            Case "FREIDATUM4"
                pGridColumnByRef.Caption = ucdFreiDatum4.ValueCaption
            Case "FREIDATUM5"
                pGridColumnByRef.Caption = ucdFreiDatum5.ValueCaption
            Case "FREINUM1"
                pGridColumnByRef.Caption = ucnFreiNum1.ValueCaption
            Case "FREINUM2"
                pGridColumnByRef.Caption = ucnFreiNum2.ValueCaption
            Case "FREINUM3"
                pGridColumnByRef.Caption = ucnFreiNum3.ValueCaption
            Case "FREINUM4"
                pGridColumnByRef.Caption = ucnFreiNum4.ValueCaption
            Case "FREINUM5"
                pGridColumnByRef.Caption = ucnFreiNum5.ValueCaption
            Case "FREIBIT1"
                pGridColumnByRef.Caption = uccFreiBit1.ValueCaption
            Case "FREIBIT2"
                pGridColumnByRef.Caption = uccFreiBit2.ValueCaption
            Case "FREIBIT3"
                pGridColumnByRef.Caption = uccFreiBit3.ValueCaption
            Case "FREIBIT4"
                pGridColumnByRef.Caption = uccFreiBit4.ValueCaption
            Case "FREIBIT5"
                pGridColumnByRef.Caption = uccFreiBit5.ValueCaption
            Case "FREITEXT1"
                pGridColumnByRef.Caption = uctFreiText1.ValueCaption
            Case "FREITEXT2"
                pGridColumnByRef.Caption = uctFreiText2.ValueCaption
            Case "FREITEXT3"
                pGridColumnByRef.Caption = uctFreiText3.ValueCaption
            Case "FREITEXT4"
                pGridColumnByRef.Caption = uctFreiText4.ValueCaption
            Case "FREITEXT5"
                pGridColumnByRef.Caption = uctFreiText5.ValueCaption
            Case "ADR_WBFBG_KURZBEZEICHNUNG"
                pGridColumnByRef.Caption = CStr(ColString("2763"))
            ' These key and ID columns stay in the data but are hidden and kept out of the
            ' customization form. The function still returns True for them.
            Case "ID_ACL_ORG", "ACL_LANG", "ID_ADR_WB", "ADR_NUMMER", "ID_T_QUASATOR"
                pGridColumnByRef.Visible = False
                pGridColumnByRef.OptionsColumn.ShowInCustomizationForm = False
            ' Any column not listed above is hidden and cannot be moved, and the function reports
            ' False for it.
            Case Else
                mReturn = False
                pGridColumnByRef.Visible = False
                pGridColumnByRef.OptionsColumn.AllowMove = False
        End Select

        Return mReturn
    End Function

    ''' <summary>
    ''' Shows the PDF stored for the given site in the viewer. An ID of 0 just closes the viewer.
    ''' </summary>
    Private Sub RefresDocument(QuasatorID As Integer)
        ' # Dokumente
        If QuasatorID = 0 Then
            pvPdf.CloseDocument()

        Else
            ' The "0" is prepended as text, so an ID of 57 becomes "ID_T_QUASATOR = 057", which the
            ' SQL reads as 57. No matching row gives Nothing, and the viewer is then closed.
            Dim mPdfData As Byte() = VarBinaryValue("SELECT DOKUMENT_FILE FROM T_QUASATOR_DOKUMENTE WHERE  ID_T_QUASATOR = 0" & QuasatorID)
            If mPdfData IsNot Nothing Then

                Dim mstream As New IO.MemoryStream(mPdfData)
                pvPdf.LoadDocument(mstream)
            Else
                pvPdf.CloseDocument()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the map overlay from the sites currently in the grid, but only while the map toggle
    ''' is on. zoomToAll decides whether the view is fitted to all loaded objects.
    ''' </summary>
    Private Sub RefreshGmap(zoomToAll As Boolean)
        ' save the current filter
        LastFilter = gvQuasator.FilterPanelText

        ' Delete all loaded objects
        MapControl.Overlays.Clear()
        ' Clearing Overlays also detaches gOverlay, so it has to be re-added before geo objects
        ' are loaded into it, or nothing would be drawn.
        gOverlay.Clear()
        MapControl.Overlays.Add(gOverlay)

        If tgsShowMap.Checked Then
            WaitCursor.Show(Me)

            ' *** put all IDs of the actual rows in the list
            Dim mIDs As New List(Of String)
            ' DataRowCount covers only the rows that pass the grid's current filter, so the map
            ' shows just the filtered sites.
            For iRow As Integer = 0 To gvQuasator.DataRowCount - 1
                mIDs.Add(gvQuasator.GetDataRow(iRow)("ID").ToString())
            Next
            Dim mIDsString As String = ""

            ' Up to 500 IDs go to the procedure in a single call. Above that, they are split into
            ' chunks of 400.
            If mIDs.Count > 500 Then
                ' Read the data in parts of 400 rows

                Dim mSubIDs As New List(Of String)
                For iRow As Integer = 0 To mIDs.Count - 1
                    mSubIDs.Add(mIDs(iRow))

                    ' The chunk is flushed when it reaches 400 IDs or at the last ID, so 1,050 IDs
                    ' give calls with 400, 400 and 250. Without the last-index test the final
                    ' partial chunk would never be sent.
                    If mSubIDs.Count = 400 Or iRow = mIDs.Count - 1 Then
                        mIDsString = Join(mSubIDs.ToArray, ",")

                        ' *** read and add the actual geo-Objects
                        AddGeoObjects(Table("wfp_T_QUASATOR_GEO_SEL", {ParBindNVarCh("IDs", mIDsString.Length, mIDsString)}), gOverlay)
                        ' Start a fresh chunk so IDs already sent are not sent again.
                        mSubIDs = New List(Of String)
                    End If
                Next

            ElseIf mIDs.Count > 0 Then
                ' Read all rows

                mIDsString = Join(mIDs.ToArray, ",")

                ' *** read and add the actual geo-Objects
                AddGeoObjects(Table("wfp_T_QUASATOR_GEO_SEL", {ParBindNVarCh("IDs", mIDsString.Length, mIDsString)}), gOverlay)
            End If

            ' Zoom to the objects only when at least one marker, polygon or route was loaded.
            ' Otherwise fall back to zoom 12 and the default position.
            If gOverlay.Markers.Count > 0 Or gOverlay.Polygons.Count > 0 Or gOverlay.Routes.Count > 0 Then
                ' Select focused Object and zoom to all

                If gvQuasator.FocusedRowHandle >= 0 Then
                    ' The overlay was rebuilt, so the focused row's object has to be selected
                    ' again.
                    SelectGeoObject(gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("ID").ToString())
                End If

                If zoomToAll Then
                    MapControl.ZoomAllGeoObjects()
                End If
            Else
                ' Set a default Zoom and a default location

                MapControl.Zoom = 12
                MapControl.Position = GetDefaultPosition()
            End If

            WaitCursor.Close()
        End If
    End Sub

    Private Sub gvQuasator_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles _
        gvQuasator.FocusedRowChanged

        ' For a negative handle, rowDetail is Nothing. It is therefore only read in the Else
        ' branch.
        Dim rowDetail As DataRow = gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)
        If gvQuasator.FocusedRowHandle < 0 Then ' message from gvQuasator.ClearSelection() (or the last row was deleted) -> clear the data 
            Call ClearGroupBoxControlsValue(gcQuasators)
            Call ClearGroupBoxControlsValue(gcFrei)
            Call RefresDocument(0)
            Call SelectGeoObject(0)
        Else
            ucnID.Value = rowDetail("ID").ToString() ' from data query, existing column in table: ID
            uchACL.Value = rowDetail("ACL_KURZ").ToString() ' * linked column in table: ACL_KURZ
            uchACL.ValueID = rowDetail("ID_ACL_ORG").ToString() ' * linked column in table: ID_ACL_ORG
            uchACL.ValueLong = rowDetail("ACL_LANG").ToString() ' * linked column in table: ACL_LANG
            uchWaldbesitzer.ValueID = rowDetail("ID_ADR_WB").ToString() ' * linked column in table: ID_ADR_WB
            uchWaldbesitzer.Value = rowDetail("ADR_NUMMER").ToString() ' * linked column in table: ADR_NUMMER
            uchWaldbesitzer.ValueLong = rowDetail("ADR_LANG").ToString() ' * linked column in table: ADR_LANG
            ucnHektar.Value = rowDetail("HEKTAR").ToString() ' from data query, existing column in table: HEKTAR
            uctWO1.Value = rowDetail("WO1").ToString() ' from data query, existing column in table: WO1
            uctWO2.Value = rowDetail("WO2").ToString() ' from data query, existing column in table: WO2
            uctWO3.Value = rowDetail("WO3").ToString() ' from data query, existing column in table: WO3
            uctWO4.Value = rowDetail("WO4").ToString() ' from data query, existing column in table: WO4
            uctWO5.Value = rowDetail("WO5").ToString() ' from data query, existing column in table: WO5
            uctWO6.Value = rowDetail("WO6").ToString() ' from data query, existing column in table: WO6
            uctOrtsname.Value = rowDetail("ORTSNAME").ToString() ' from data query, existing column in table: ORTSNAME
            uctLang.Value = rowDetail("LANG").ToString() ' from data query, existing column in table: LANG
            uctWO1LangName.Value = rowDetail("WO1_LANG").ToString() ' from data query, existing column in table: WO1_LANG
            uctWO2LangName.Value = rowDetail("WO2_LANG").ToString() ' from data query, existing column in table: WO2_LANG
            uctWO3LangName.Value = rowDetail("WO3_LANG").ToString() ' from data query, existing column in table: WO3_LANG
            ucnLDNR.Value = rowDetail("LDNR").ToString() ' from data query, existing column in table: LDNR
            uccUnzulassig.ValueChecked = CBool(rowDetail("UNZULASSIG")) ' from data query, existing column in table: UNZULASSIG
            uccStandart.ValueChecked = CBool(rowDetail("STANDART")) ' from data query, existing column in table: STANDART
            uccNichtholzboden.ValueChecked = CBool(rowDetail("NICHTHOLZBODEN")) ' from data query, existing column in table: NICHTHOLZBODEN
            uccUnproduktiv.ValueChecked = CBool(rowDetail("UNPRODUKTIV")) ' from data query, existing column in table: UNPRODUKTIV
            ucdFreiDatum1.Value = rowDetail("FREIDATUM1") ' from data query, existing column in table: FREIDATUM1
            ucdFreiDatum2.Value = rowDetail("FREIDATUM2") ' from data query, existing column in table: FREIDATUM2
            ucdFreiDatum3.Value = rowDetail("FREIDATUM3") ' from data query, existing column in table: FREIDATUM3
            ucdFreiDatum4.Value = rowDetail("FREIDATUM4") ' from data query, existing column in table: FREIDATUM4
            ucdFreiDatum5.Value = rowDetail("FREIDATUM5") ' from data query, existing column in table: FREIDATUM5
            uctFreiText1.Value = rowDetail("FREITEXT1").ToString() ' from data query, existing column in table: FREITEXT1
            uctFreiText2.Value = rowDetail("FREITEXT2").ToString() ' from data query, existing column in table: FREITEXT2
            uctFreiText3.Value = rowDetail("FREITEXT3").ToString() ' from data query, existing column in table: FREITEXT3
            uctFreiText4.Value = rowDetail("FREITEXT4").ToString() ' from data query, existing column in table: FREITEXT4
            uctFreiText5.Value = rowDetail("FREITEXT5").ToString() ' from data query, existing column in table: FREITEXT5
            ucnFreiNum1.Value = rowDetail("FREINUM1").ToString() ' from data query, existing column in table: FREINUM1
            ucnFreiNum2.Value = rowDetail("FREINUM2").ToString() ' from data query, existing column in table: FREINUM2
            ucnFreiNum3.Value = rowDetail("FREINUM3").ToString() ' from data query, existing column in table: FREINUM3
            ucnFreiNum4.Value = rowDetail("FREINUM4").ToString() ' from data query, existing column in table: FREINUM4
            ucnFreiNum5.Value = rowDetail("FREINUM5").ToString() ' from data query, existing column in table: FREINUM5
            uccFreiBit1.ValueChecked = CBool(rowDetail("FREIBIT1")) ' from data query, existing column in table: FREIBIT1
            uccFreiBit2.ValueChecked = CBool(rowDetail("FREIBIT2")) ' from data query, existing column in table: FREIBIT2
            uccFreiBit3.ValueChecked = CBool(rowDetail("FREIBIT3")) ' from data query, existing column in table: FREIBIT3
            uccFreiBit4.ValueChecked = CBool(rowDetail("FREIBIT4")) ' from data query, existing column in table: FREIBIT4
            uccFreiBit5.ValueChecked = CBool(rowDetail("FREIBIT5")) ' from data query, existing column in table: FREIBIT5

            ' "0" & ID builds a string that is implicitly converted back to Integer, for example
            ' "0" & "57" gives "057", which is 57. An empty ID gives "0", which takes the
            ' close-document branch.
            Call RefresDocument("0" & rowDetail("ID").ToString())

            If tgsShowMap.Checked Then
                WaitCursor.Show(Me)
                SelectGeoObject("0" & rowDetail("ID").ToString())

                WaitCursor.Close()
            End If
        End If
        ' These run for both a cleared and a filled detail view, so required-field state and
        ' owner-dependent state follow the focused row.
        Call WO_Required()
        Call OnWaldbesitzer_Changed()
        rowDetail = Nothing
        Call EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim mstrSQL As String = ""

        ' When the owner is required and locked but no owner ID is known, a new record cannot be
        ' filled. The handler stops before clearing anything or changing the buttons.
        If uchWaldbesitzer.ValueRequired And uchWaldbesitzer.ValueLock And (IdAdr = "" Or IdAdr = "0") Then
            Call Meldung("FE-SD-09", mssgbtbOK, "", "")
            Exit Sub
        End If
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        alDelMapObj = New ArrayList
        ' Switch to the site tab before clearing, so the new record is entered on that page.
        xtcMain.SelectedTabPage = xtpWO
        Call ClearGroupBoxControlsValue(gcQuasators)
        Call ClearGroupBoxControlsValue(gcFrei)

        ' The next number is the highest existing ID plus one, or 1 when the table is empty. A
        ' highest ID of 57 gives 58.
        mstrSQL = " SELECT  CASE WHEN  MAX(T_QUASATOR.ID) IS NULL THEN 1 ELSE MAX(T_QUASATOR.ID)+1 END AS NEW_ID " &
                  " FROM T_QUASATOR "
        ucnID.Value = Table(mstrSQL).Rows(0).Item("NEW_ID")
        ' Use IdAclFromHab when it is non-zero, otherwise the shared default ACL. Rows(0) expects
        ' that ACL row to exist.
        mstrSQL = " SELECT ACL.ID, ACL.KURZ, ACL.LANG FROM ACL WHERE ACL.ID =0" & IIf(IdAclFromHab <> 0, IdAclFromHab, LanviVo.C_SharedData.ID_ACL)
        Dim mDT As DataTable = DorlaVex.C_Data.Table(mstrSQL)
        uchACL.Value = mDT.Rows(0).Item("KURZ").ToString
        uchACL.ValueID = mDT.Rows(0).Item("ID")
        uchACL.ValueLong = mDT.Rows(0).Item("LANG").ToString

        ' With no owner ID, the owner fields are emptied explicitly.
        If IdAdr = "" Then
            uchWaldbesitzer.ValueID = ""
            uchWaldbesitzer.Value = ""
            uchWaldbesitzer.ValueLong = ""
        Else
            ' Val turns a non-numeric IdAdr into 0, which then gives "ADR.ID =00".
            mstrSQL = " SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM ADR WHERE ADR.ID =0" & CLng(Val(IdAdr))

            mDT = DorlaVex.C_Data.Table(mstrSQL)
            ' If no ADR row matches, the owner fields are not set here.
            If mDT.Rows.Count > 0 Then
                uchWaldbesitzer.ValueID = IdAdr
                uchWaldbesitzer.ValueLong = mDT.Rows(0).Item("KURZBEZEICHNUNG").ToString
                uchWaldbesitzer.Value = mDT.Rows(0).Item("NUMMER").ToString
            End If
        End If
        ' Run after the owner fields are set, so anything depending on the owner sees the new
        ' values.
        Call OnWaldbesitzer_Changed()
        Call RefresDocument(0)

        Call WO_Required()
        If tgsShowMap.Checked Then
            SelectGeoObject(0)
        End If
        ' The ID field is editable only here, for a new record.
        ucnID.ValueLock = False
        uchACL.Focus()
    End Sub
End Class
