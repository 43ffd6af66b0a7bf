' Sets up and drives the detail part of a delivery-note screen: a grid of detail rows for one
' header ID, lookup editors, and edit-mode switching. Init must run first, because it stores the
' header ID, loads the localized caption tables and reads the header's ACL organisation.
' RefreshGrid and the read-only grid properties depend on that header ID, and RefreshGrid also
' needs the caption table that Init loads. ReLoadData refreshes only the organisation value.
' EnableButtons toggles between view and edit state across the group boxes and the grid.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class ucBRIRIVO_ControlsLSCHDetail
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public Event XtraTabClick As XtraTabClickEventHandler

    ''' <summary>
    ''' Hidden from designer serialization, so the header ID is set only at run time through Init.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ID_Kopf() As Integer

    ''' <summary>
    ''' The header ID is stored before any query, because every later query and RefreshGrid filter
    ''' by it.
    ''' </summary>
    Public Sub Init(_ID_Kopf As Integer, _IsVorlage As Boolean)
        ID_Kopf = _ID_Kopf
        IsVorlage = _IsVorlage

        ColString = MidetorLocCore.C_Loc.LoadColString(0, "344,823,824,951,997,1419,1668,1684,1695,1699,1700,2249,192,2250", "")
        ColStringGrid = MidetorLocCore.C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112", "")
        MidetorLocCore.C_Loc.LoadFormStrings(Me, Me.GetType().Name, True)


        Dim DT As DataTable

        ' The ID is appended to the literal "0", so 42 becomes "ID= 042", which SQL reads as 42.
        ' If no row matches, IdAclorg keeps its earlier value.
        DT = DorlaVex.C_Data.Table("SELECT ID_ACL_ORG FROM LIEFERSCHEIN WHERE ID= 0" & ID_Kopf)
        If DT.Rows.Count > 0 Then
            IdAclorg = DT.Rows(0)("ID_ACL_ORG").ToString
        End If
        DT = Nothing

        Load_AclOrg()
    End Sub
    ''' <summary>
    ''' Clears IdAclorg first, so it ends as an empty string whenever the header row is not found.
    ''' </summary>
    Private Sub Load_AclOrg()
        Dim DT As DataTable
        IdAclorg = ""

        DT = DorlaVex.C_Data.Table("SELECT ID_ACL_ORG FROM LIEFERSCHEIN WHERE ID= 0" & ID_Kopf)
        If DT.Rows.Count > 0 Then
            IdAclorg = DT.Rows(0)("ID_ACL_ORG").ToString
        End If
        DT = Nothing

    End Sub
    Public Sub ReLoadData()
        Load_AclOrg()
    End Sub

    ''' <summary>
    ''' Value True means view mode: the group boxes and the grid are disabled and bolEditMode
    ''' becomes False. False enables them for editing.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)
        bolEditMode = Not Value
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcDetailControls)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcDetailQuasator)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcDetailFreiControls)

        gvVermData.OptionsBehavior.Editable = Not Value

        ' Leaving edit mode also ends any pending new-row edit.
        If Value Then
            isNewRowEdit = False
        End If
    End Sub
    Public Sub ValueData()
        ' Each lookup lists only rows whose UNZULASSIG flag is 0 (the first four treat NULL as 0),
        ' sorted by LDNR. The transport list compares with = 0 directly, so rows with NULL there
        ' are left out.
        LanviVo.C_Comm.uchSQL(uchDetailHolzsorte, " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG   FROM T_HOLZSORTE  WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0  ORDER BY T_HOLZSORTE.LDNR ")
        LanviVo.C_Comm.uchSQL(uchDetailME, "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG  FROM T_ME  WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND T_ME.HOLZ=1  ORDER BY T_ME.LDNR ")
        LanviVo.C_Comm.uchSQL(uchDetailTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 ORDER BY T_TRANSPORTMITTEL.LDNR")
        LanviVo.C_Comm.uchSQL(uchKalamitat, "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG  FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR")
        LanviVo.C_Comm.uchSQL(uchNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG  FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")
    End Sub
    Public Sub RefreshGrid(Optional selID As Integer = 0)

        Dim IntHandel As Integer
        ' Moves focus to no row before the data source is replaced, so focus is set afresh by the
        ' selID step below.
        gvLieferdaten.FocusInvalidRow()

        gcLieferdata.DataSource = DorlaVex.C_Data.Table("midetor_BRIRIVO_LIEFERSCHEIN_DETAIL_SEL",
                        New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("pID_LIEFERSCHEIN", ID_Kopf)})

        ' Column captions are taken from the matching detail editors' captions, so grid headers
        ' match the form labels. Columns not listed, such as ID, are hidden but can still be
        ' searched.
        With gvLieferdaten
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ORDNUNG"
                        .Columns(i).Caption = ucnDetailOrder.ValueCaption
                    Case "PROJEKT_NUMMER"
                        .Columns(i).Caption = uctDetailProjNr.ValueCaption
                    Case "T_TRANSPORTMITTEL_KURZ"
                        .Columns(i).Caption = uchDetailTransportmittel.ValueCaption
                    Case "TRANSPORTMITTEL_NR"
                        .Columns(i).Caption = uctDetailTransportmittelNr.ValueCaption
                    Case "AUFTRAG_NUMMER"
                        .Columns(i).Caption = uchDetailAuftrag.ValueCaption
                    Case "T_HOLZSORTE_KURZ"
                        .Columns(i).Caption = uchDetailHolzsorte.ValueCaption
                    Case "T_HOLZART_KURZ"
                        .Columns(i).Caption = uchDetailHolzart.ValueCaption
                    Case "MENGE"
                        .Columns(i).Caption = ucnDetailMenge.ValueCaption
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = uchDetailME.ValueCaption
                    Case "STUCK"
                        .Columns(i).Caption = ucnDetailStuck.ValueCaption
                    Case "LAGER"
                        .Columns(i).Caption = ucnDetailLager.ValueCaption
                    Case "LAGER_NR"
                        .Columns(i).Caption = uctDetailLagerNr.ValueCaption
                    Case "T_GKL_KURZ"
                        .Columns(i).Caption = uchDetailGkl.ValueCaption
                    Case "HAB_NAME"
                        ' The key "432" comes from the grid caption table that Init loads.
                        .Columns(i).Caption = ColStringGrid("432")
                    Case "NL_POLTER_ID"
                        .Columns(i).Caption = ucnNL_PolterID.ValueCaption
                    Case "NL_LOS"
                        .Columns(i).Caption = uctNL_Los.ValueCaption
                    Case "NL_POLTER_NR"
                        .Columns(i).Caption = uctNL_PolterNr.ValueCaption

                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvLieferdaten.ClearGrouping()

        gcLieferdata.ForceInitialize()

        gvLieferdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        If selID <> 0 Then

            ' Searches the ID column's display text starting at row handle 0. The code treats
            ' Integer.MinValue as "not found" and then leaves focus unchanged.
            IntHandel = gvLieferdaten.LocateByDisplayText(IntHandel, gvLieferdaten.Columns("ID"), selID)
            If Not IntHandel = Integer.MinValue Then
                gvLieferdaten.FocusedRowHandle = IntHandel
            End If
        End If
        gvLieferdaten.Focus()

    End Sub

    Public ReadOnly Property GridFocusedRowHandle() As Integer
        Get
            Return gvLieferdaten.FocusedRowHandle
        End Get
    End Property
    Public ReadOnly Property GridRowCount() As Integer
        Get
            Return gvLieferdaten.DataRowCount
        End Get
    End Property
    Public ReadOnly Property GridFocusedID() As Integer
        Get
            If gvLieferdaten.FocusedRowHandle >= 0 Then
                ' Prefixing "0" makes an empty ID give "0". The string is converted implicitly to
                ' Integer, so "017" returns 17. Negative handles, such as no focus or group rows,
                ' return 0.
                Return "0" & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle).Item("ID").ToString()
            Else
                Return 0
            End If
        End Get
    End Property
End Class
