' Shows a modal dialog that lets the user choose which documents of a DevExpress WidgetView are
' shown, and lets them reset the layout. Run builds one checkbox per document, named "ucc" plus
' the document's index, and records each document's row in arrOldRow. The checkbox handler and the
' reset action find their document through that name suffix and keep arrOldRow in step. A row
' index of -1 marks a document that has no place in the grid. Run returns True only when the
' dialog was closed through the save item.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Base
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraEditors
Imports LanviVo
Imports ObraBex
Imports MidetorLocCore
Imports WfpLocCore.C_Loc
Imports LanviVo.C_Position

Public Class F_Adr_Document
    ''' <summary>
    ''' Set to False before the dialog opens and to True only by the save item, so any other way of
    ''' closing makes Run return False.
    ''' </summary>
    Private bolRun As Boolean
    Private wv As WidgetView
    ''' <summary>
    ''' Last known row of each document, indexed like wv.Documents; a negative entry means the
    ''' document must get a free cell when it is checked again.
    ''' </summary>
    Private arrOldRow() As Integer

    Public Overloads Function Run(ByRef _wv As WidgetView) As Boolean

        LoadFormStrings(Me, True)

        Dim objA As New C_FormAction(Me)
        objA.InitCustomActionMenu()

        wv = _wv

        ReDim arrOldRow(wv.Documents.Count - 1)
        For i As Integer = 0 To wv.Documents.Count - 1
            Dim doc As Document = wv.Documents.Item(i)
            Dim strName As String = ""
            Dim bolVisible As Boolean = False

            ' Caption and visibility come from the hosted control's concrete type; any other type
            ' leaves the caption empty and the checkbox disabled.
            Select Case doc.Control.GetType.Name
                Case "ucAdrCardView"
                    strName = CType(doc.Control, ucAdrCardView).Caption
                    bolVisible = CType(doc.Control, ucAdrCardView).VisibleDoc
                Case "ucAdrVerticalGrid"
                    strName = CType(doc.Control, ucAdrVerticalGrid).Caption
                    bolVisible = CType(doc.Control, ucAdrVerticalGrid).VisibleDoc
                Case "ucAdrDataGrid"
                    strName = CType(doc.Control, ucAdrDataGrid).Caption
                    bolVisible = CType(doc.Control, ucAdrDataGrid).VisibleDoc
                Case Else
                    MsgBox("HOHOHHO")
            End Select

            Dim objU As New ucCheckbox With {
                .Location = New Point(15, 15 + i * 20),
                .ValueAlignRight = True,
                .ValueChecked = (doc.RowIndex <> -1),
                .ValueCaption = strName,
                .Enabled = bolVisible And Not doc.IsFloating
                    }
            ' Hidden documents are taken out of the grid before their row is recorded, so
            ' arrOldRow holds -1 for them.
            If Not bolVisible Then doc.RowIndex = -1
            objU.Name = "ucc" & i
            AddHandler objU.ValueChanged, AddressOf ucc_ValueChanged
            Me.grcoMain.Controls.Add(objU)


            arrOldRow(i) = doc.RowIndex
        Next
        ' Each further document adds 20 pixels, matching the checkbox spacing; for example, 4
        ' documents give a height of 290.
        Me.Height = (230) + 20 * (wv.Documents.Count - 1)


        bolRun = False
        ShowDialog()
        Run = bolRun
    End Function

    Private Sub bbiResetDXconfig_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiResetconfig.ItemClick

        For i As Integer = 0 To wv.Documents.Count - 1
            Dim doc As Document = wv.Documents.Item(i)
            If doc.IsFloating Then doc.DockTo(wv.DocumentGroup)
        Next

        Dim intRow As Integer = 0
        Dim intColumn As Integer = 0
        ' Places the documents row by row in 1x1 cells and wraps after the last column; with 3
        ' columns, the fifth document lands at row 1, column 1.
        For i As Integer = 0 To wv.Documents.Count - 1
            Dim doc As Document = wv.Documents.Item(i)
            For j As Integer = 0 To Me.grcoMain.Controls.Count - 1
                If Me.grcoMain.Controls.Item(j).Name = "ucc" & i Then
                    CType(Me.grcoMain.Controls.Item(j), ucCheckbox).ValueChecked = True
                    CType(Me.grcoMain.Controls.Item(j), ucCheckbox).Enabled = True
                    Exit For
                End If
            Next
            doc.ColumnIndex = intColumn
            doc.RowIndex = intRow
            doc.ColumnSpan = 1
            doc.RowSpan = 1
            arrOldRow(i) = doc.RowIndex
            If intColumn = wv.Columns.Count - 1 Then
                intRow += 1
                intColumn = 0
            Else
                intColumn += 1
            End If
        Next

    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernConf.ItemClick
        bolRun = True

        Me.Close()

    End Sub
    Private Sub ucc_ValueChanged()
        ' The handler gets no sender, so the active control is taken as the changed checkbox; Mid
        ' from position 4 drops "ucc", so "ucc12" yields index 12.
        Dim cc As ucCheckbox = CType(Me.ActiveControl, ucCheckbox)
        Dim doc As Document = wv.Documents.Item(CInt(Mid(Me.ActiveControl.Name, 4)))
        If cc.ValueChecked Then
            If arrOldRow(CInt(Mid(Me.ActiveControl.Name, 4))) < 0 Then
                ' Occupancy map indexed by column, then row, that marks every cell covered by a
                ' placed document's span.
                Dim arragg(wv.Columns.Count - 1, wv.Rows.Count - 1) As Boolean
                For k As Integer = 0 To wv.Documents.Count - 1
                    Dim objD As Document = wv.Documents.Item(k)
                    For i As Integer = 1 To objD.RowSpan
                        For j As Integer = 1 To objD.ColumnSpan
                            If objD.RowIndex >= 0 Then
                                arragg(objD.ColumnIndex - 1 + j, objD.RowIndex - 1 + i) = True
                            End If
                        Next
                    Next

                Next

                ' The top-left cell is the fallback if the scan finds no free cell.
                doc.RowIndex = 0
                doc.RowSpan = 1
                doc.ColumnIndex = 0
                doc.ColumnSpan = 1

                Dim bolFind As Boolean = False
                For i As Integer = 0 To UBound(arragg, 2)
                    For j As Integer = 0 To UBound(arragg, 1)
                        ' bolFind keeps the first free cell found in row-major order.
                        If (Not arragg(j, i)) AndAlso (Not bolFind) Then
                            doc.RowIndex = i
                            doc.ColumnIndex = j
                            bolFind = True
                        End If
                    Next
                Next

                arrOldRow(CInt(Mid(Me.ActiveControl.Name, 4))) = doc.RowIndex
            Else
                ' While the document was hidden, its column and spans were left untouched.
                doc.RowIndex = arrOldRow(CInt(Mid(Me.ActiveControl.Name, 4)))
            End If
        Else
            ' arrOldRow is kept, so checking the box again restores this row.
            doc.RowIndex = -1
        End If
    End Sub

    Private Sub F_Adr_Document_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormDX(Me)
    End Sub
End Class
