' A modal form for choosing an ordered list of RECH_HDS columns and keeping it as a named model
' under the AUTOM_RECH_GROUP relation. Run loads the column definitions, builds the model menu,
' shows the form and hands back the chosen model ID through its ByRef argument. The bsiModelle
' menu holds the current model: Caption is its name, Tag its semicolon-joined column IDs, Name its
' ID as text. Model_Changed copies a picked entry into bsiModelle and refills the list, while
' FillList and Models convert between the list and that ID string.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraBars
Imports CalbeTra
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio
Imports MidetorNGgen

Public Class F_Rech_Autom_Group
    Private bolRun As Boolean
    Private cbMain As New CalbeTra.ModuleConfig
    Private ReadOnly strRelation As String = "AUTOM_RECH_GROUP"
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(2, "142, 2167, 2597", "")

    Public Function Run(ByRef pIdModels_GroupByRef As Integer) As Boolean
        C_Loc.LoadFormStrings(Me, True)

        ' This must run before InitModelle, because InitModelle ends in FillList, which looks up
        ' captions in cbMain.Columns.
        cbMain = C_Gen.FillModuleColumns("RECH_HDS", "")
        InitModelle(pIdModels_GroupByRef)
        bolRun = False
        Me.ShowDialog()
        ' Name holds the ID as text, so choosing the default entry hands back 0.
        pIdModels_GroupByRef = CInt(bsiModelle.Name)
        Run = bolRun

    End Function
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        C_Position.SaveFormDX(Me)
        Me.Close()
    End Sub
    Private Sub bbiAuswahlFields_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahlFields.ItemClick
        Dim lx As New ArrayList
        For i = 0 To lbcFields.Items.Count - 1
            lx.Add(lbcFields.Items(i).ID)
        Next
        Dim ofrmSelCols As New CalneRio.F_ColumnSelect


        If ofrmSelCols.Run("RECH_HDS", lx, cbMain) = True Then
            Dim s As String = ""
            ' After the dialog confirms, lx is read back in order and joined, so IDs 5 and 9 give
            ' "5;9".
            For i = 0 To lx.Count - 1
                s = s & IIf(s = "", "", ";") & lx(i)
            Next
            FillList(s)
        End If

        ofrmSelCols.Dispose()
    End Sub
    Private Sub FillList(strModel As String)
        ' Removing from the last index down keeps the lower indexes valid while items go.
        For i = lbcFields.Items.Count - 1 To 0 Step -1
                lbcFields.Items.Remove(lbcFields.Items(i))
        Next
        If strModel <> "" Then
            Dim strCols() As String = Split(strModel, ";")
            For i = 0 To UBound(strCols)
                ' IDs with no matching column are dropped, and Exit For adds at most one item per
                ' ID.
                For j = 0 To cbMain.Columns.Count - 1
                    If cbMain.Columns(j).ColumnID.ToString = strCols(i).ToString Then
                        lbcFields.Items.Add(New MyList(cbMain.Columns(j).Caption.ToString, cbMain.Columns(j).ColumnID, ""))
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub
    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' A Name that is not numeric falls back to 0.
        Dim ID_MODELS As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim myModels As New F_ModelsDX
        myModels.Run(strRelation, Models(), ID_MODELS, Nothing)
        myModels.Dispose()
        ' The menu is rebuilt after the models dialog so it shows the current models again.
        Call InitModelle(ID_MODELS)
    End Sub

    Private Function Models() As String
        Dim strModel As String = ""
        For i = 0 To lbcFields.Items.Count - 1
                strModel = strModel & IIf(strModel = "", "", ";") & lbcFields.Items(i).ID
            Next
        Models = strModel
    End Function
    Private Function InitModelle(ID_MODELS As Integer) As Boolean
        Dim bolIsInit As Boolean = False

        ' A negative ID asks for the standard model; the "0" prefix turns an empty value into 0.
        If ID_MODELS < 0 Then
            Dim dtModels As DataTable = C_Data.Table(C_Uni.StandardModel(strRelation))
            If dtModels.Rows.Count > 0 Then
                ID_MODELS = CInt("0" & dtModels.Rows(0)(0).ToString)
            End If
            dtModels = Nothing
        End If

        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        Dim c As Collection = C_Loc.LoadColString(0, "214", "")

        ' The default entry has an empty Tag and Name 0, so choosing it empties the list. boiLink
        ' starts here, so this entry stays selected when no row matches ID_MODELS.
        Dim boiDefault As New BarButtonItem(rcMain.Manager, c("214"))
        AddHandler boiDefault.ItemClick, AddressOf Model_Changed
        boiDefault.Tag = ""
        boiDefault.Name = 0
        Dim boiLink = bsiModelle.AddItem(boiDefault)

        Dim sqlCmd As String = "midetor_MODELS_REL_SEL"
        Dim SqlPars() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                        C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                       C_Data.ParBindNVarCh("RELATION", 70, strRelation)}

        Dim dt As DataTable = C_Data.Table(sqlCmd, SqlPars)
        For i = 0 To dt.Rows.Count - 1
            Dim boi As New BarButtonItem(rcMain.Manager, dt.Rows(i)("NAME").ToString)
            boi.Tag = dt.Rows(i)("MODEL").ToString
            boi.Name = dt.Rows(i)("ID").ToString
            ' IDs are compared as text, and only a match makes the function return True.
            If dt.Rows(i)("ID").ToString = ID_MODELS.ToString Then
                boiLink = bsiModelle.AddItem(boi)
                bolIsInit = True
            Else
                bsiModelle.AddItem(boi)
            End If
            AddHandler boi.ItemClick, AddressOf Model_Changed
        Next

        dt = Nothing
        ' Calling the handler with e as Nothing applies the chosen link's model without a click.
        Call Model_Changed(boiLink, Nothing)

        InitModelle = bolIsInit
    End Function
    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' A direct call passes the link as sender, while a click supplies the item through e.
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If

        Call FillList(bsiModelle.Tag)
    End Sub
    Private Sub F_Rech_Autom_Group_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bsiModelle.Name <> "0" OrElse lbcFields.Items.Count <> 0 Then
            ' The default entry always asks for confirmation when the list is not empty. A named
            ' model asks only when its stored string differs from Models(): stored "5;9" against a
            ' list ordered 9, 5 gives "9;5" and asks. Answering No cancels the close.
            If bsiModelle.Name = "0" OrElse Not C_Data.Table("SELECT MODEL FROM MODELS WHERE ID = " & CInt(bsiModelle.Name)).Rows(0)(0).ToString = Models() Then
                If C_MssgBox.Meldung("SI-RE-11", ucMssgBoxTyp.YesNo, "", "") = vbNo Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Private Sub F_Rech_Autom_Group_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        C_Position.LoadFormDX(Me)
    End Sub
End Class
