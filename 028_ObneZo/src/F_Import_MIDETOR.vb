' Builds a submenu of selectable header models and keeps the current choice on the submenu item
' itself. InitKopfModelle rebuilds the list: a default entry with empty Tag and Name "0", then one
' button per row returned for the current user, ACL and relation IMP_KOPF_IMPORTWFP. It then
' selects the entry whose ID equals pIdModels by calling KopfModel_Changed directly, which copies
' the chosen caption, Tag and Name onto bsiKopfModelle.
Partial Public Class F_Import_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitKopfModelle(ByVal pIdModels As Integer)

        Dim tbiModel As DevExpress.XtraBars.BarButtonItem
        Dim lnk As DevExpress.XtraBars.BarItemLink


        CalneRio.C_Menu.DisposeItems(Me.bsiKopfModelle.ItemLinks, AddressOf KopfModel_Changed)

        Me.bsiKopfModelle.ItemLinks.Clear()
        tbiModel = New DevExpress.XtraBars.BarButtonItem(Me.rcMain.Manager, CStr(Me.ColString("214")))
        tbiModel.Tag = ""
        tbiModel.Name = CStr(0)
        ' This link stays the selection when no row's ID matches pIdModels.
        lnk = Me.bsiKopfModelle.AddItem(tbiModel)
        AddHandler tbiModel.ItemClick, AddressOf KopfModel_Changed

        Dim dtModels As DataTable = DorlaVex.C_Data.Table("midetor_MODELS_REL_SEL",
                                                            New Microsoft.Data.SqlClient.SqlParameter() {
                                                            DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
                                                            DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                                                            DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, "IMP_KOPF_IMPORTWFP")})

        For intRow As Integer = 0 To dtModels.Rows.Count - 1
            tbiModel = New DevExpress.XtraBars.BarButtonItem(Me.rcMain.Manager, dtModels.Rows(intRow)("NAME").ToString())
            tbiModel.Tag = dtModels.Rows(intRow)("MODEL").ToString()
            tbiModel.Name = dtModels.Rows(intRow)("ID").ToString()
            ' IDs are compared as text, so pIdModels 5 matches an ID value "5"; only a match
            ' replaces lnk.
            If dtModels.Rows(intRow)("ID").ToString() = pIdModels.ToString() Then
                lnk = Me.bsiKopfModelle.AddItem(tbiModel)
            Else
                Me.bsiKopfModelle.AddItem(tbiModel)
            End If
            AddHandler tbiModel.ItemClick, AddressOf KopfModel_Changed
        Next
        dtModels = Nothing

        ' Nothing as event args marks a direct call, with the link as sender.
        KopfModel_Changed(lnk, Nothing)
    End Sub

    Private Sub KopfModel_Changed(ByVal sender As Object,
                                  ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ' A direct call passes a BarItemLink, so the item is read from sender; a real click
        ' supplies it through e.
        If e Is Nothing Then
            Me.bsiKopfModelle.Caption = CStr(sender.Item.Caption)
            Me.bsiKopfModelle.Tag = sender.Item.Tag
            Me.bsiKopfModelle.Name = CStr(sender.Item.Name)
        Else
            bsiKopfModelle.Caption = e.Item.Caption
            bsiKopfModelle.Tag = e.Item.Tag
            bsiKopfModelle.Name = e.Item.Name
        End If

    End Sub


End Class
