' A field-picker dialog moves fields between an "all fields" list and a "selected fields" list,
' preset from saved models tied to a relation. run derives the type from the relation prefix,
' builds the lists and the model menu, then shows the form modally. Choosing a model resets both
' lists and moves the model's semicolon-separated field tags into the selected list. Buttons,
' double-clicks and drag-and-drop all move a field by adding a copy to the target list and
' disposing the source link, so a field sits in only one list.
Option Explicit On

Imports LanviVo.C_Position
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports DevExpress.XtraNavBar
Imports LanviVo.C_SharedData
Partial Public Class F_A_Cursor
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMainDx As DevExpress.XtraBars.BarAndDockingController
    Public WithEvents gcField_Sel As DevExpress.XtraEditors.GroupControl
    Protected WithEvents gcFields_Alle As DevExpress.XtraEditors.GroupControl

    ''' <summary>
    ''' Returns bolOK once the modal dialog closes; it is reset to False just before ShowDialog, so
    ''' it stays False unless set while the dialog is open.
    ''' </summary>
    Public Function run(ByVal pRelation As String, ByVal pIdModel As String) As Boolean
        Relation = pRelation
        IdModel = pIdModel
        ' Any relation starting with "FOLGE_FELDER_HAB" or "CURSOR_HAB" is reduced to that prefix,
        ' so "CURSOR_HAB_X" gives Typ "CURSOR_HAB"; any other relation, "HAB_LOS" included,
        ' becomes Typ unchanged.
        With pRelation.ToUpper
            If .StartsWith("FOLGE_FELDER_HAB") Then
                Typ = "FOLGE_FELDER_HAB"
            ElseIf .StartsWith("CURSOR_HAB") Then
                Typ = "CURSOR_HAB"
            Else
                Typ = pRelation
            End If
        End With
        LoadFormStrings(Me, True)
        ' This title is set before LoadFormDX, while the FOLGE_FELDER_HAB and HAB_LOS titles below
        ' are set after it.
        If pRelation.ToUpper.StartsWith("CURSOR") Then Text = ColString.Item("592")
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        LoadFormDX(Me)
        If Typ = "FOLGE_FELDER_HAB" Then
            Text = ColString.Item("593")
        ElseIf Typ = "HAB_LOS" Then
            Text = "HAB/LOS"
        End If
        nbgGrund.Caption = ColString.Item("595")
        nbgSelected.Caption = ColString.Item("596")
        ' The lists must be filled before LoadModelle, because loading a model's criteria searches
        ' the all-fields list.
        DefaultNbc(Typ)
        LoadModelle(IdModel)
        bolOK = False
        ShowDialog()
        run = bolOK
    End Function
    Private Sub LoadModelle(ByVal pIdModel As String)
        ' now create the Models
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

        bsiModel_Spalten.ItemLinks.Clear()
        ' The first entry has an empty Tag and Name 0, and sits ahead of the models read from the
        ' database.
        Dim bbi As DevExpress.XtraBars.BarButtonItem = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, ColString.Item("214"))
        AddHandler bbi.ItemClick, AddressOf Model_Changed
        bbi.Tag = ""
        bbi.Name = 0
        bsiModel_Spalten.AddItem(bbi)
        ' Each row adds one menu entry: NAME is the caption, MODEL the semicolon-separated field
        ' tags, ID the Name used to match pIdModel.
        Dim ds As DataRowCollection = Table("wfp_MODELS_REL_SEL", New Microsoft.Data.SqlClient.SqlParameter() {ParBindInt32("ID_USER", ID_User), ParBindInt32("ID_ACL", ID_ACL), ParBindNVarCh("RELATION", 70, Relation)}).Rows
        For index As Integer = 0 To ds.Count - 1
            bbi = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, ds(index)("NAME").ToString)
            AddHandler bbi.ItemClick, AddressOf Model_Changed
            bbi.Tag = ds(index)("MODEL").ToString
            bbi.Name = ds(index)("ID").ToString
            bsiModel_Spalten.AddItem(bbi)
        Next
        ' For HAB_LOS the model flagged STANDART = 1 for this relation replaces the passed model
        ' id.
        If Typ = "HAB_LOS" Then
            Dim dt As DataTable = Table("SELECT MODELS.ID FROM MODELS WHERE MODELS.RELATION = '" & Relation.Replace("'", "''") & "' AND MODELS.STANDART = 1")
            If dt.Rows.Count > 0 Then pIdModel = dt.Rows(0)("ID")
        End If
        Dim bolFound As Boolean = False
        ' Falls übergeben wuede nehme das
        If pIdModel <> "" Then
            For index As Integer = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                If bsiModel_Spalten.ItemLinks(index).Item.Name.ToString = pIdModel Then
                    bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(index).Item.Caption
                    bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(index).Item.Tag
                    bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(index).Item.Name
                    LoadCriteria(bsiModel_Spalten.Tag)
                    bolFound = True
                    Exit For
                End If
            Next
        End If
        ' Else nehme Das 1. Model
        If Not bolFound And bsiModel_Spalten.ItemLinks.Count > 0 Then
            Model_Changed(bsiModel_Spalten.ItemLinks(0), Nothing)
        End If
    End Sub
    ''' <summary>
    ''' A menu click passes e; the fallback call passes an item link as sender, and its Item is read
    ''' late-bound.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If e IsNot Nothing Then
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
            LoadCriteria(e.Item.Tag)
        Else
            bsiModel_Spalten.Caption = sender.Item.Caption
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        End If
    End Sub
    ''' <summary>
    ''' DefaultNbc resets both lists first, so criteria from an earlier model never pile up.
    ''' </summary>
    Private Sub LoadCriteria(ByVal pClause As String)
        Dim ds() As String = Split(pClause, ";")
        DefaultNbc(Typ)
        For index As Integer = 0 To UBound(ds)
            ' Scans backwards because AppendSelectedField disposes the matched link; lower indices
            ' stay valid, and Continue For keeps scanning, so every item with that tag is moved.
            For index0 As Integer = nbcFields_Alle.Groups(0).ItemLinks.Count - 1 To 0 Step -1
                ' Fields are appended in clause order: "A;B" moves A first, then B.
                If nbcFields_Alle.Groups(0).ItemLinks(index0).Item.Tag = ds(index) Then
                    nbcFields_Alle.SelectedLink = nbcFields_Alle.Groups(0).ItemLinks(index0)
                    AppendSelectedField(False)
                    Continue For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Saves the layout that LoadFormDX restored in run.
    ''' </summary>
    Private Sub F_A_HAB_Cursor_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormDX(Me)
    End Sub
#Disable Warning IDE1006 ' Namensformat überprüfen
    Private Sub sbAppendSelected_Click(sender As Object, e As EventArgs) Handles sbAppendSelected.Click
#Enable Warning IDE1006 ' Namensformat überprüfen
        AppendSelectedField(True)
    End Sub
    ''' <summary>
    ''' pSelectvALUE scrolls the new item into view; LoadCriteria passes False because it moves many
    ''' items in a row.
    ''' </summary>
    Private Sub AppendSelectedField(ByVal pSelectvALUE As Boolean)
        With nbcFields_Alle
            If Not .SelectedLink Is Nothing Then
                ' The copy keeps Caption, Name and Tag, so the field can later be moved back
                ' intact.
                AddNBI(nbcField_Sel, .SelectedLink.Item.Caption, .SelectedLink.Item.Name, .SelectedLink.Item.Tag)
                .Groups(0).SelectedLink.Dispose()
                If pSelectvALUE Then nbcField_Sel.GetViewInfo.MakeLinkVisible(nbcField_Sel.Groups(0).SelectedLink)
            End If
        End With
    End Sub

    Private Sub nbcFields_Alle_DoubleClick(sender As Object, e As EventArgs) Handles nbcFields_Alle.DoubleClick
        sbAppendSelected.PerformClick()
    End Sub

    ''' <summary>
    ''' The reverse of AppendSelectedField, and it always scrolls the returned item into view.
    ''' </summary>
    Private Sub sbRemoveSelected_Click(sender As Object, e As EventArgs) Handles sbRemoveSelected.Click
        With nbcField_Sel
            If Not .SelectedLink Is Nothing Then
                AddNBI(nbcFields_Alle, .SelectedLink.Item.Caption, .SelectedLink.Item.Name, .SelectedLink.Item.Tag)
                .Groups(0).SelectedLink.Dispose()
                nbcFields_Alle.GetViewInfo.MakeLinkVisible(nbcFields_Alle.Groups(0).SelectedLink)
            End If
        End With
    End Sub

    Private Sub nbcField_Sel_DoubleClick(sender As Object, e As EventArgs) Handles nbcField_Sel.DoubleClick
        sbRemoveSelected.PerformClick()
    End Sub

    Private Function GetItemLink(pIdata As System.Windows.Forms.IDataObject) As DevExpress.XtraNavBar.NavBarItemLink
        ' TryCast returns Nothing when the dragged data is not a NavBarItemLink, which makes both
        ' drop handlers ignore the drop.
        Return TryCast(pIdata.GetData(GetType(NavBarItemLink)), NavBarItemLink)
    End Function

    Private Sub nbcFields_Alle_NavDragDrop(sender As Object, e As DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs) Handles nbcFields_Alle.NavDragDrop
        ' Only Copy drops are handled; the form's DragOver sets Copy on every drag.
        If e.Effect <> DragDropEffects.Copy Then Return
        Dim link As NavBarItemLink = GetItemLink(e.Data)
        If link Is Nothing Then Return
        Dim copy As NavBarItem = New NavBarItem() With {.Caption = link.Item.Caption, .Name = link.Item.Name, .Tag = link.Item.Tag}
        nbcFields_Alle.Items.Add(copy)
        ' An InsertPosition of -1 appends to the end of the group; any other value inserts at that
        ' index.
        If e.InsertPosition = -1 Then
            e.Group.ItemLinks.Add(copy)
        Else
            e.Group.ItemLinks.Insert(e.InsertPosition, copy)
        End If
        ' The copy is dropped as a new item, so the dragged source link is removed here.
        link.Dispose()
    End Sub

    Private Sub nbcField_Sel_NavDragDrop(sender As Object, e As DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs) Handles nbcField_Sel.NavDragDrop
        If e.Effect <> DragDropEffects.Copy Then Return
        Dim link As NavBarItemLink = GetItemLink(e.Data)
        If link Is Nothing Then Return
        Dim copy As NavBarItem = New NavBarItem() With {.Caption = link.Item.Caption, .Name = link.Item.Name, .Tag = link.Item.Tag}
        nbcField_Sel.Items.Add(copy)
        If e.InsertPosition = -1 Then
            e.Group.ItemLinks.Add(copy)
        Else
            e.Group.ItemLinks.Insert(e.InsertPosition, copy)
        End If
        ' The dragged link is removed from its source list, so each field sits in only one
        ' list.
        link.Dispose()
    End Sub

    ''' <summary>
    ''' Sets Copy for any drag over the form, which is the effect both drop handlers require.
    ''' </summary>
    Private Sub F_A_HAB_Cursor_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub
End Class
