' Sets up the columns of the gvLFS view on gcLFS. A per-column routine locks each column, sets
' captions from ColString keys and display formats, and hides any field it does not list. Loading
' first clears format rules, then applies a stored model for ID_MODEL through C_DxModel and reruns
' the column routine over the result. It falls back to a default layout when the model fails to
' load and reset is allowed, or when loading throws. A read-only property returns the ID of the
' focused row as a string.
Imports JalviVia.C_GridDX
Imports LanreTo.C_ColString
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports CalbeTra.C_Common

Partial Public Class F_BRIRIVO_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Grid - Model"
    ''' <summary>Setzt Beschriftung, Format und Sichtbarkeit einer Spalte</summary>
    Private Function ColumnGridCaption(ByRef pGridColumnByRef As GridColumn) As Boolean
        ' Only the Case Else branch sets this False, so the result tells callers whether the field
        ' is one of the known columns.
        Dim bolVisible As Boolean = True

        ' Every column is locked first, and only ID_HAB_KOPF unlocks itself below, so a newly
        ' listed field stays read-only unless its case sets these flags.
        pGridColumnByRef.OptionsColumn.AllowEdit = False
        pGridColumnByRef.OptionsColumn.AllowFocus = False
        pGridColumnByRef.OptionsColumn.ReadOnly = True
        pGridColumnByRef.OptionsColumn.TabStop = False

        ' These fields lose sorting but still get captions in the next Select.
        Select Case pGridColumnByRef.FieldName
            Case "ID_HAB_KOPF", "DATUM_HAB", "SUM_KUBATUR", "FREITEXT1", "FREITEXT2", "FREITEXT3", "FREITEXT4", "FREITEXT5", "T_ME_KURZ"
                pGridColumnByRef.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        End Select

        Select Case pGridColumnByRef.FieldName
            Case "NUMMER"
                pGridColumnByRef.Caption = ColString("2215")
            Case "NUMMER_EXTERN"
                pGridColumnByRef.Caption = ColString("2217")
            Case "LIEFERSCHEIN_GROUP"
                pGridColumnByRef.Caption = ColString("2954")
            Case "TRANSPORT_BEDARFS_NR"
                pGridColumnByRef.Caption = ColString("3314")
            Case "DATUM_LIEFERSCHEIN"
                pGridColumnByRef.Caption = ColString("2218")
                gvColumnFormat(pGridColumnByRef, "dd.MM.YYYY")
            Case "ADR_KUNDE_KURZBEZEICHNUNG"
                pGridColumnByRef.Caption = ColString("2198")
            Case "ADR_KUNDE_NUMMER"
                ' Number columns join two lookups with a space: the matching name column's
                ' caption, e.g. ColString("2198"), followed by ColString("721").
                pGridColumnByRef.Caption = ColString("2198") & " " & ColString("721")
            Case "ADR_TRANSPORTER_KURZBEZEICHNUNG"
                pGridColumnByRef.Caption = ColString("2199")
            Case "ADR_TRANSPORTER_NUMMER"
                pGridColumnByRef.Caption = ColString("2199") & " " & ColString("721")
            Case "ADR_LIEFERANT_KURZBEZEICHNUNG"
                pGridColumnByRef.Caption = ColString("2201")
            Case "ADR_LIEFERANT_NUMMER"
                pGridColumnByRef.Caption = ColString("2201") & " " & ColString("721")
            Case "ADR_LIEFERUNG_KURZBEZEICHNUNG"
                pGridColumnByRef.Caption = ColString("2205")
            Case "ADR_LIEFERUNG_NUMMER"
                pGridColumnByRef.Caption = ColString("2205") & " " & ColString("721")
            Case "REVIER"
                pGridColumnByRef.Caption = ColString("2220")
            Case "HERKUNFT"
                pGridColumnByRef.Caption = ColString("2221")
            Case "ADR_LAGERPLATZ_LAGERNAME"
                pGridColumnByRef.Caption = ColString("2142")
            Case "BM_NUMMER"
                pGridColumnByRef.Caption = ColString("2191")
            Case "TA_NUMMER"
                pGridColumnByRef.Caption = ColString("2192")
            Case "NUMMER_DCN"
                pGridColumnByRef.Caption = ColString("2219")
            Case "TRANSPORTMITEL"
                pGridColumnByRef.Caption = ColString("2210")
            Case "ID_HAB_KOPF"
                pGridColumnByRef.Caption = ColString("432")
                ' This is the only editable, focusable tab-stop column, and AllowShowHide False
                ' keeps the user from hiding it.
                pGridColumnByRef.OptionsColumn.AllowEdit = True
                pGridColumnByRef.OptionsColumn.AllowFocus = True
                pGridColumnByRef.OptionsColumn.ReadOnly = False
                pGridColumnByRef.OptionsColumn.TabStop = True
                pGridColumnByRef.OptionsColumn.AllowShowHide = False
            Case "DATUM_HAB"
                pGridColumnByRef.Caption = ColString("434")
                gvColumnFormat(pGridColumnByRef, "dd.MM.YYYY")
            Case "SUM_KUBATUR"
                pGridColumnByRef.Caption = ColString("576")
                gvColumnFormat(pGridColumnByRef, "0.00")
            Case "FREITEXT1"
                pGridColumnByRef.Caption = ColString("532")
            Case "FREITEXT2"
                pGridColumnByRef.Caption = ColString("533")
            Case "FREITEXT3"
                pGridColumnByRef.Caption = ColString("534")
            Case "FREITEXT4"
                pGridColumnByRef.Caption = ColString("535")
            Case "FREITEXT5"
                pGridColumnByRef.Caption = ColString("539")
            Case "T_ME_KURZ"
                pGridColumnByRef.Caption = ColString("723")
            ' Any unlisted field name is hidden, removed from the customization form and fixed in
            ' place, and the function returns False.
            Case Else
                pGridColumnByRef.Visible = False
                pGridColumnByRef.OptionsColumn.ShowInCustomizationForm = False
                pGridColumnByRef.OptionsColumn.AllowMove = False
                bolVisible = False
        End Select

        Return bolVisible
    End Function

    ''' <summary>Überschreibt die Grid-Definitionen nach dem Laden durch DB-Modell</summary>
    Private Sub loaddx(ID_MODEL As Integer, bolAllowReset As Boolean)
        ' Any exception during loading falls back to the default layout, whatever bolAllowReset
        ' says.
        Try

            ' Clears the conditional formatting before the model is loaded.
            gvLFS.FormatConditions.Clear()
            gvLFS.FormatRules.Clear()
            ' Grid
            If (New LanreTo.C_DxModel()).GridModelLoad(gcLFS, ID_MODEL) = False And bolAllowReset Then
                Call loaddxNull(gcLFS)
            Else
                With CType(gcLFS.MainView, GridView)
                    ' Rerunning ColumnGridCaption after the load means the stored model cannot
                    ' override captions, edit locks or the hiding of unknown fields. Visibility of
                    ' known columns stays as loaded.
                    For iCN As Integer = .Columns.Count - 1 To 0 Step -1
                        ColumnGridCaption(.Columns(iCN))
                    Next
                End With
            End If
        Catch ex As Exception
            ' Passiert gerne
            Call loaddxNull(gcLFS)
        End Try
    End Sub
    ''' <summary>Setzten der Grid-Standarddefinitionen </summary>
    Private Sub loaddxNull(ByRef gc As DevExpress.XtraGrid.GridControl)

        With CType(gc.MainView, GridView)
            .ClearGrouping()
            .ClearColumnsFilter()
            .ClearSorting()
            .ClearSelection()
            .ClearColumnErrors()
            .ClearDocument()

            .GroupSummary.Clear()
            ' Each column is sized to its content, then shown or hidden by ColumnGridCaption's
            ' result, so known columns reappear even if hidden before.
            For q As Integer = 0 To .Columns.Count - 1
                .Columns(q).Summary.Clear()
                .Columns(q).BestFit()
                If ColumnGridCaption(.Columns(q)) Then
                    .Columns(q).Visible = True
                Else
                    .Columns(q).Visible = False
                    .Columns(q).OptionsColumn.AllowMove = False
                End If
            Next
            ' Auto width is turned off so the best-fit widths are kept rather than stretched to
            ' the grid width.
            .OptionsView.ColumnAutoWidth = False

        End With
    End Sub
#End Region

#Region "IDs"
    ''' <summary> Liefert die ID des Focused Element </summary>
    Private ReadOnly Property acs() As String
        Get
            ' A negative handle means no data row has focus, as with a group row or an empty grid.
            If gvLFS.FocusedRowHandle >= 0 Then
                ' Reads the "ID" field of the underlying DataRow, so the data source must supply
                ' rows with an ID column.
                Return gvLFS.GetDataRow(gvLFS.FocusedRowHandle)("ID").ToString
            Else
                ' The Integer 0 is converted implicitly, so the property returns "0" here.
                Return 0
            End If
        End Get
    End Property

#End Region
End Class
