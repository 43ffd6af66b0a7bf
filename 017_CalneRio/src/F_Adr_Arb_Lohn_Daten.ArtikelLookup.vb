' Ties the article lookup to the goods catalogue, narrowed by the access value stored on the
' current address, and fills the cost rate when a function wage group is picked. Both article
' handlers first read ID_ACL_ORG for ID_ADR.
Imports LanviVo
Imports WfpNGgen

Partial Public Class F_Adr_Arb_Lohn_Daten
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub uchArtikel_ValuePressCtrl() Handles uchArtikel.ValuePressCtrl
        Dim Str_Suche = ""

        ' The "0" prefix keeps the SQL valid when ID_ADR is empty, giving ID=0; an ID_ADR of 15
        ' yields ID=015, the same number.
        Dim TAdr = DorlaVex.C_Data.Table("SELECT ID_ACL_ORG FROM ADR WHERE ID=0" & ID_ADR)

        If TAdr.Rows.Count > 0 Then
            Str_Suche = TAdr.Rows(0)("ID_ACL_ORG").ToString
        End If
        TAdr = Nothing

        Dim R As New F_Waren_Suchen

        ' ValuePressCtrlOK is set only when the search dialog reports success.
        If R.Run(False, Str_Suche, uchArtikel.ValueID, 0) Then

            uchArtikel.ValuePressCtrlOK = "ID"
        End If
    End Sub
    Private Sub uchArtikel_ValueDataSource() Handles uchArtikel.ValueDataSource
        Dim Str_Suche = ""

        Dim TAdr = DorlaVex.C_Data.Table("SELECT ID_ACL_ORG FROM ADR WHERE ID=0" & ID_ADR)

        If TAdr.Rows.Count > 0 Then
            Str_Suche = TAdr.Rows(0)("ID_ACL_ORG").ToString
        End If
        TAdr = Nothing

        ' Rows flagged UNZULASSIG are excluded, and the ACL clause is added only when Str_Suche is
        ' non-empty.
        C_Comm.uchSQL(uchArtikel, "SELECT WARENKATALOG.ID,WARENKATALOG.NUMMER,WARENKATALOG.LANG " &
                                    "FROM WARENKATALOG " &
                                    "WHERE WARENKATALOG.UNZULASSIG=0 " &
                                    If(Str_Suche = "", "", C_Selection.ACL("WARENKATALOG", CInt("0" & Str_Suche))) &
                                    " ORDER BY WARENKATALOG.LDNR")
    End Sub
    Private Sub uchMitarbeitFunktLohnGr_ValueChanged() Handles uchMitarbeitFunktLohnGr.ValueChanged
        Dim IdFunkt As Long
        ' A non-numeric ValueID is skipped, so only a parsed Long reaches the query.
        If Me.uchMitarbeitFunktLohnGr.ValueID <> "" AndAlso Long.TryParse(Me.uchMitarbeitFunktLohnGr.ValueID, IdFunkt) Then
            Dim T = DorlaVex.C_Data.Table("SELECT KOSTENSATZ FROM T_KLR_MITARBEIT_FUNKT WHERE ID = " & IdFunkt)
            If T.Rows.Count > 0 Then
                ' An empty KOSTENSATZ leaves the current cost rate untouched.
                If T.Rows(0)(0).ToString <> "" Then
                    Me.ucnKostenSatz.Value = CStr(T.Rows(0)(0))
                End If
            End If
            T = Nothing
        End If
    End Sub

End Class
