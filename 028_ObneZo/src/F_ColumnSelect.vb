' Lets the user pick and order a module's columns: one nav bar lists all available columns and a
' second holds the chosen ones. Run fills both bars from the module's column config and the passed
' ID list, shows the form modally, and on OK rewrites the list from the first group of the second
' bar. Each item stores its column ID in its Name after a "GENCOL" prefix, so the ID survives
' every copy between the bars. Double-clicks, buttons and drag-drop add copies to the selected bar
' or dispose its links, and form position is loaded before showing and saved on closing.
Imports System.Configuration.ConfigurationManager

Imports DevExpress.Utils
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraNavBar.ViewInfo

Imports CalneRio
Imports MidetorNGgen
Imports MidetorLocCore
Imports LanviVo
Imports WfpNGgen

Public Class F_ColumnSelect
    ''' <summary>
    ''' Returns True only on OK; then arlID is cleared and refilled with Int32 IDs in the order
    ''' shown in the selected bar, while on cancel the list is left as it was.
    ''' </summary>
    Public Function Run(NodeTag As String, ByRef arlID As System.Collections.ArrayList) As Boolean

        C_Loc.LoadFormStrings(Me,
                              True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        Dim cModule As CalbeTra.ModuleConfig
        cModule = C_Gen.FillModuleColumns(NodeTag, "")
        Dim nbrGrp As New NavBarGroup

        'Collection leeren
        nbcFields_Alle.Items.Clear()
        nbcFields_Alle.Groups.Clear()
        ' Only the items of the selected bar are cleared and its groups are kept, because the code
        ' below and in Run relies on its first group existing.
        nbcField_Sel.Items.Clear()

        'NavBekomentGroup erstellen
        Dim blAdvance As Boolean = False

        ' The first column opens an expanded "Basic" group and index 10 opens "Advance" once. With
        ' 15 columns, indices 0–9 go to Basic and 10–14 to Advance; with no columns no group is
        ' created.
        For intC As Integer = 0 To cModule.Columns.Count - 1
            If intC = 0 Then
                nbrGrp = nbcFields_Alle.Groups.Add(New NavBarGroup("Basic"))
                nbrGrp.Expanded = True
            ElseIf intC >= 10 And Not blAdvance Then
                blAdvance = True
                nbrGrp = nbcFields_Alle.Groups.Add(New NavBarGroup("Advance"))
            End If

            Dim nbrItem As New NavBarItem
            nbrItem.Caption = cModule.Columns(intC).Caption.ToString
            ' "GENCOL" is six characters, so Mid(Name, 7) in Run returns the ID, e.g. "GENCOL42"
            ' gives "42".
            nbrItem.Name = "GENCOL" & cModule.Columns(intC).ColumnID.ToString
            With nbrItem
                .Hint = "Langtext : " & .Caption
            End With

            'Grund Felder Hinzu-zfügen
            nbcFields_Alle.Items.Add(nbrItem)

            'hinzufügen und ziehbar dieser Drag drop
            nbrGrp.ItemLinks.Add(nbrItem)

            'Prüfen ob diese Feld gewälht ist 
            For k As Integer = 0 To arlID.Count - 1
                ' IDs are compared as strings, and the selected bar is filled in module column
                ' order rather than arlID order; an ID listed twice adds two entries.
                If arlID(k).ToString = cModule.Columns(intC).ColumnID.ToString Then
                    'Hinzufügen
                    Dim nbrItemSel As New NavBarItem
                    nbrItemSel.Caption = cModule.Columns(intC).Caption.ToString
                    nbrItemSel.Name = "GENCOL" & cModule.Columns(intC).ColumnID.ToString
                    nbrItemSel.Hint = "Langtext : " & nbrItem.Caption

                    nbcField_Sel.Items.Add(nbrItemSel)
                    nbcField_Sel.Groups(0).ItemLinks.Add(nbrItemSel)
                End If
            Next
        Next


        C_Position.LoadFormDX(Me)

        Run = False
        If ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Run = True
            arlID.Clear()
            'ArrayList Füllen
            For k As Integer = 0 To nbcField_Sel.Groups(0).ItemLinks.Count - 1
                ' Convert.ToInt32 throws if the text after the prefix is not numeric.
                arlID.Add(Convert.ToInt32(Mid(nbcField_Sel.Groups(0).ItemLinks(k).Item.Name, 7)))
            Next

        End If
    End Function
    ''' <summary>
    ''' Gives Nothing when the dragged data is not a NavBarItemLink, which every drop handler checks
    ''' for.
    ''' </summary>
    Private Function GetItemLink(ByVal data As System.Windows.Forms.IDataObject) As NavBarItemLink
        Return TryCast(data.GetData(GetType(NavBarItemLink)), NavBarItemLink)
    End Function
    ''' <summary>
    ''' Disposing the double-clicked link removes that column from the selection; sender is
    ''' late-bound.
    ''' </summary>
    Private Sub nbcField_Sel_DoubleClick(sender As Object, e As EventArgs) Handles nbcField_Sel.DoubleClick
        If sender.selectedlink Is Nothing Then
            Return
        End If
        sender.selectedlink.dispose()
    End Sub

    ''' <summary>
    ''' A new item is built instead of moving the link, so the source bar keeps its entry; an
    ''' InsertPosition of -1 appends at the end.
    ''' </summary>
    Private Sub nbcField_Sel_NavDragDrop(sender As Object, e As DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs) Handles nbcField_Sel.NavDragDrop
        If e.Effect = DragDropEffects.Copy Then
            Dim link = GetItemLink(e.Data)
            If link Is Nothing Then Return

            'Copy
            Dim nbrItem As New NavBarItem
            nbrItem.Caption = link.Item.Caption
            nbrItem.Name = link.Item.Name
            nbrItem.Hint = link.Item.Hint
            nbcField_Sel.Items.Add(nbrItem)
            If e.InsertPosition = -1 Then
                e.Group.ItemLinks.Add(nbrItem)
            Else
                e.Group.ItemLinks.Insert(e.InsertPosition, nbrItem)
            End If

        End If
    End Sub

    Private Sub nbcFields_Alle_DoubleClick(sender As Object, e As EventArgs) Handles nbcFields_Alle.DoubleClick
        If sender.selectedlink Is Nothing Then Exit Sub

        Dim nbrItem As New NavBarItem
        nbrItem.Caption = sender.selectedlink.item.Caption
        nbrItem.Name = sender.selectedlink.item.Name
        nbrItem.Hint = sender.selectedlink.item.hint
        nbcField_Sel.Items.Add(nbrItem)
        nbcField_Sel.Groups(0).ItemLinks.Add(nbrItem)

    End Sub

    ''' <summary>
    ''' Dropping a link onto the all-fields bar disposes the link, removing it from its group.
    ''' </summary>
    Private Sub nbcFields_Alle_NavDragDrop(sender As Object, e As NavBarDragDropEventArgs) Handles nbcFields_Alle.NavDragDrop
        If e.Effect = DragDropEffects.Copy Then
            Dim link = GetItemLink(e.Data)
            If link IsNot Nothing Then link.Dispose()
        End If
    End Sub

    Private Sub F_ColumnSelect_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        If e.Effect = DragDropEffects.Copy Then
            Dim link = GetItemLink(e.Data)
            ' A drop onto the form only removes links from the selected bar's first group.
            If link IsNot Nothing AndAlso link.Group Is nbcField_Sel.Groups(0) Then link.Dispose()
        End If
    End Sub

    Private Sub F_ColumnSelect_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragOver
        ' Always reports Copy so the form's DragDrop check passes.
        e.Effect = DragDropEffects.Copy
    End Sub
    Private Sub bRemoveAll_Click(sender As Object, e As EventArgs) Handles bRemoveAll.Click

        ' Runs backwards because each Dispose removes the link and shifts the later indices.
        For i As Integer = nbcField_Sel.Groups(0).ItemLinks.Count - 1 To 0 Step -1
            nbcField_Sel.Groups(0).ItemLinks(i).Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Pairs with LoadFormDX in Run so the next opening restores the size and position.
    ''' </summary>
    Private Sub F_ColumnSelect_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub F_ColumnSelect_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub bRemoveSelected_Click(sender As Object, e As EventArgs) Handles bRemoveSelected.Click
        If nbcField_Sel.SelectedLink Is Nothing Then Exit Sub

        nbcField_Sel.Groups(0).Selectedlink.Dispose()

    End Sub

    ''' <summary>
    ''' Appends a copy to the end of the selection without checking for an existing entry.
    ''' </summary>
    Private Sub bAppendSelected_Click(sender As Object, e As EventArgs) Handles bAppendSelected.Click
        With nbcFields_Alle
            If .SelectedLink IsNot Nothing Then

                Dim nbrItem As New NavBarItem
                nbrItem.Caption = .SelectedLink.Item.Caption
                nbrItem.Name = .SelectedLink.Item.Name
                nbrItem.Hint = .SelectedLink.Item.Hint
                nbcField_Sel.Items.Add(nbrItem)
                nbcField_Sel.Groups(0).ItemLinks.Add(nbrItem)

            End If
        End With
    End Sub

    ''' <summary>
    ''' Both bars switch style together so they always look the same.
    ''' </summary>
    Private Sub ceStyle_CheckedChanged(sender As Object, e As EventArgs) Handles ceStyle.CheckedChanged
        If sender.checked Then
            nbcFields_Alle.PaintStyleKind = NavBarViewKind.NavigationPane
            nbcField_Sel.PaintStyleKind = NavBarViewKind.NavigationPane
        Else
            nbcFields_Alle.PaintStyleKind = NavBarViewKind.ExplorerBar
            nbcField_Sel.PaintStyleKind = NavBarViewKind.ExplorerBar
        End If
    End Sub
End Class
