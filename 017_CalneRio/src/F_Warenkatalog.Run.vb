' Prepares a catalog entry form to edit an existing record, create a new one, or create one
' prefilled from a source record, then shows it as a dialog or a non-modal window. Both public
' entry points go through Run, which stores the read-only flag and IDs in form fields that later
' calls read. When the ID is 0, Run can load a source record, proposes the next number, and fills
' defaults and an ACL. RunModal then hands the final ID back through its ByRef argument.
Imports DevExpress.XtraBars

Partial Public Class F_Warenkatalog
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub Run(ByVal pReadOnly As Boolean, ByRef pIdWarenKatalogByRef As Integer, pIdSourceWarenKatalog As Integer, ByVal pIdAclFrom As String)

        bolReadOnly = pReadOnly
        IdWarenKatalog = pIdWarenKatalogByRef
        IdSourceWarenKatalog = pIdSourceWarenKatalog

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        With New C_FormAction(Me)
            .InitCustomActionMenu()
            ' The registered action gets its ID from GetSelectedIDs, which reads IdWarenKatalog at
            ' call time.
            .CustomRibbonAction("WARENKATALOG", AddressOf GetSelectedIDs)
        End With

        rgNettoBrutto.Properties.Items(0).Description = colString("823")
        rgNettoBrutto.Properties.Items(1).Description = colString("824")


        RefreshEingabePlicht()

        ValueData()
        RefreshData(IdWarenKatalog)
        RefreshGrid(IdWarenKatalog)
        ' Buttons are enabled only when a nonzero ID was passed in, so new entries start with them
        ' disabled.
        EnableButtons(pIdWarenKatalogByRef <> 0)

        If IdWarenKatalog = 0 Then
            ' The source record fills data and grid, but IdWarenKatalog stays 0.
            If IdSourceWarenKatalog <> 0 Then
                RefreshData(IdSourceWarenKatalog)
                RefreshGrid(IdSourceWarenKatalog)
            End If

            ' With a highest NUMMER of 41 this proposes 42, and on an empty table ISNULL turns the
            ' result into 0+1=1.
            With DorlaVex.C_Data.Table("SELECT ISNULL (MAX(NUMMER),0)+1 FROM WARENKATALOG")
                If .Rows.Count <> 0 Then ucnNummer.Value = CStr(.Rows(0).Item(0))
            End With

            uchKostenArt.ValueFillDefault()
            uchKontoErlos.ValueFillDefault()
            uchKontoAufwand.ValueFillDefault()

            Dim lIdACL As Integer
            Select Case pIdAclFrom
                ' An empty or "0" argument falls back to the shared ID_ACL.
                Case "", "0" : lIdACL = LanviVo.C_SharedData.ID_ACL
                Case Else : lIdACL = pIdAclFrom
            End Select

            With DorlaVex.C_Data.Table("SELECT ACL_ORG.ID AS ID_ACL_ORG, ACL_ORG.KURZ AS ACL_ORG_KURZ, ACL_ORG.LANG AS ACL_ORG_LANG FROM ACL " &
                " ACL_ORG WHERE ACL_ORG.ID = " & lIdACL)

                If .Rows.Count <> 0 Then
                    uchACLorg.ValueID = .Rows(0).Item("ID_ACL_ORG").ToString
                    uchACLorg.Value = .Rows(0).Item("ACL_ORG_KURZ").ToString
                    uchACLorg.ValueLong = .Rows(0).Item("ACL_ORG_LANG").ToString
                End If
            End With
        End If

        RefreshCaption()

        LanviVo.C_Position.LoadFormDX(Me)
    End Sub

    Public Function GetSelectedIDs() As String
        Return IdWarenKatalog
    End Function


    Public Function RunModal(ByVal pReadOnly As Boolean, ByRef pIdWarenKatalogByRef As Integer, pIdAclFrom As String) As Boolean
        Run(pReadOnly, pIdWarenKatalogByRef, 0, pIdAclFrom)
        ShowDialog()
        ' The ID is read only after ShowDialog returns, so the caller gets whatever value the form
        ' holds on closing.
        pIdWarenKatalogByRef = IdWarenKatalog
        Return bolChange
    End Function

    Public Sub RunMDI(ByVal pReadOnly As Boolean, ByRef pIdWarenKatalogByRef As Integer, pIdSourceWarenKatalog As Integer, ByVal pIdAclFrom As String)
        Run(pReadOnly, pIdWarenKatalogByRef, pIdSourceWarenKatalog, pIdAclFrom)
        ' Show returns at once, so unlike RunModal this never writes the ID back.
        Show()
    End Sub

    Private Sub RefreshEingabePlicht()
        LanreTo.C_Controls.RefreshEingabePlicht(MyBase.Controls, "KATALOG", "xtpWARENKATALOG")
    End Sub
End Class 'F_Warenkatalog
