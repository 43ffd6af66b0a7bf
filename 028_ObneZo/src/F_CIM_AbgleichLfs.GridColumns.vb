' Configures the DevExpress grid views on this form: the master view gvCIM and every detail view
' that the grid control gcCIM registers. Each view gets localized captions and read-only columns,
' except one key column per view, which stays editable and carries a button editor bound to a help
' handler. For the master view, SetColumnKopf then reduces the visible columns to a fixed list in
' a fixed order. For detail views, the ViewRegistered handler hides the technical ID and grouping
' columns and applies a shared appearance.
Imports DevExpress.XtraRichEdit.Import.Doc
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports CalbeTra
Imports JalviVia.C_GridDX
Imports ObraBex
Imports ValvaLia
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar

Partial Public Class F_CIM_AbgleichLfs
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "grid cim"
    ''' <summary>
    ''' Works in two passes over gvCIM. The first sets captions and options per field name. The
    ''' second hides every column and then shows only the names in myGF, in list order. Because of
    ''' the second pass, visibility set in the first pass has no effect on the result. Columns that
    ''' match no case keep whatever caption they already had.
    ''' </summary>
    Private Sub SetColumnKopf()
        With gvCIM
            For icol As Integer = 0 To .Columns.Count - 1
                ' Every column except ID is locked against editing, focus and tabbing, so the
                ' cursor can only land in the ID column.
                If .Columns.Item(icol).FieldName <> "ID" Then
                    .Columns.Item(icol).OptionsColumn.AllowEdit = False
                    .Columns.Item(icol).OptionsColumn.AllowFocus = False
                    .Columns.Item(icol).OptionsColumn.ReadOnly = True
                    .Columns.Item(icol).OptionsColumn.TabStop = False
                End If
                Select Case .Columns.Item(icol).FieldName
                    Case "ID"
                        .Columns.Item(icol).Caption = bbiAswahlData.Caption
                        .Columns.Item(icol).OptionsColumn.AllowEdit = True
                        .Columns.Item(icol).OptionsColumn.AllowFocus = True
                        .Columns.Item(icol).OptionsColumn.ReadOnly = False
                        .Columns.Item(icol).OptionsColumn.TabStop = True
                        .Columns.Item(icol).OptionsColumn.AllowShowHide = False
                        ' The ID column gets a button editor labelled "ADD" that calls
                        ' ShowGridHelpLFS. This makes ID the one interactive column of the master
                        ' view.
                        .Columns.Item(icol).ColumnEdit = FormatButtonEdit("ADD", AddressOf ShowGridHelpLFS)
                    Case "NUMMER"
                        .Columns.Item(icol).Caption = ColString.Item("3605")
                    Case "DATUM_AUSSTELLUNG"
                        .Columns.Item(icol).Caption = ColString.Item("3608")
                        gvColumnFormat(.Columns.Item(icol), "dd.MM.YYYY")
                    Case "T_TRANSPORTMITTEL_KURZ"
                        .Columns.Item(icol).Caption = ColString.Item("2209")
                    Case "TRANSPORTMITTEL_NR"
                        .Columns.Item(icol).Caption = ColString.Item("3606")
                    Case "VERTRAG_KOPF_NUMMER"
                        .Columns.Item(icol).Caption = ColString.Item("2194")
                    Case "T_CIM_STATUS_KURZ"
                        .Columns.Item(icol).Caption = ColString.Item("5124")
                    Case "T_CIM_STATUS_LANG"
                        .Columns.Item(icol).Caption = ColString.Item("5123")
                    Case "GV_ID"
                        .Columns.Item(icol).Caption = ColString.Item("3646")
                    Case "NHM_NR"
                        .Columns.Item(icol).Caption = ColString.Item("3648")
                    Case "VERSAND_NR"
                        .Columns.Item(icol).Caption = ColString.Item("3647")
                    Case "FREITEXT1"
                        .Columns.Item(icol).Caption = ColString.Item("3612")
                    Case "FREITEXT2"
                        .Columns.Item(icol).Caption = ColString.Item("3613")
                    Case "FREITEXT3"
                        .Columns.Item(icol).Caption = ColString.Item("3614")
                    Case "FREITEXT4"
                        .Columns.Item(icol).Caption = ColString.Item("3615")
                    Case "FREITEXT5"
                        .Columns.Item(icol).Caption = ColString.Item("3616")
                    Case "FREIDATUM1"
                        .Columns.Item(icol).Caption = ColString.Item("3622")
                    Case "FREIDATUM2"
                        .Columns.Item(icol).Caption = ColString.Item("3623")
                    Case "FREIDATUM3"
                        .Columns.Item(icol).Caption = ColString.Item("3624")
                    Case "FREIDATUM4"
                        .Columns.Item(icol).Caption = ColString.Item("3625")
                    Case "FREIDATUM5"
                        .Columns.Item(icol).Caption = ColString.Item("3626")
                    Case "FREINUM1"
                        .Columns.Item(icol).Caption = ColString.Item("3617")
                    Case "FREINUM2"
                        .Columns.Item(icol).Caption = ColString.Item("3618")
                    Case "FREINUM3"
                        .Columns.Item(icol).Caption = ColString.Item("3619")
                    Case "FREINUM4"
                        .Columns.Item(icol).Caption = ColString.Item("3620")
                    Case "FREINUM5"
                        .Columns.Item(icol).Caption = ColString.Item("3621")
                    Case "T_RELTABLE1_KURZ"
                        .Columns.Item(icol).Caption = ColString.Item("3627")
                    Case "T_RELTABLE2_KURZ"
                        .Columns.Item(icol).Caption = ColString.Item("3628")
                    Case "T_RELTABLE3_KURZ"
                        .Columns.Item(icol).Caption = ColString.Item("3629")
                    Case "T_RELTABLE4_KURZ"
                        .Columns.Item(icol).Caption = ColString.Item("3630")
                    Case "T_RELTABLE5_KURZ"
                        .Columns.Item(icol).Caption = ColString.Item("3631")
                    Case "BENUTZER"
                        .Columns.Item(icol).Caption = ColString.Item("60")
                    Case "BENUTZER_AND"
                        .Columns.Item(icol).Caption = ColString.Item("61")
                    Case "DATUM"
                        .Columns.Item(icol).Caption = ColString.Item("62")
                    Case "DATUM_ANDERUNG"
                        .Columns.Item(icol).Caption = ColString.Item("63")
                    ' DATA_CNT is removed from the customization form, so the user cannot bring it
                    ' back through column chooser.
                    Case "DATA_CNT"
                        .Columns.Item(icol).OptionsColumn.ShowInCustomizationForm = False
                        .Columns.Item(icol).Visible = False
                    Case Else
                        ' Matches only names with an underscore after ID. For example, ID_VERTRAG
                        ' is removed from the customization form, while ID itself goes to its own
                        ' case above. None of these names are in myGF, so they also end up hidden.
                        If .Columns.Item(icol).FieldName.StartsWith("ID_") Then
                            .Columns.Item(icol).OptionsColumn.ShowInCustomizationForm = False
                        End If
                End Select
            Next

            ' für die erste darstellung zusätzliche formatierungen
            Dim myGF As New List(Of String) From {"ID", "NUMMER", "DATUM", "DATUM_AUSSTELLUNG", "T_TRANSPORTMITTEL_KURZ",
                                                  "T_CIM_STATUS_LANG", "TRANSPORTMITTEL_NR",
                                                  "BEMERKUNG"}

            ' die spalten alle unsichtbar machen
            For ic = 0 To gvCIM.Columns.Count - 1
                ' Hiding everything first ensures that only the listed columns are shown,
                ' regardless of earlier state or of the first pass.
                gvCIM.Columns.Item(ic).Visible = False
            Next
            ' die spalten (alle) die visible werden sollen hier sichtbar machen
            For i = 0 To myGF.Count - 1
                ' A name from myGF that the data source does not provide returns Nothing and is
                ' skipped. The remaining columns still receive their list position as
                ' VisibleIndex; for example, NUMMER is given 1 and BEMERKUNG 7.
                If Not gvCIM.Columns.Item(myGF.Item(i)) Is Nothing Then
                    gvCIM.Columns.Item(myGF.Item(i)).VisibleIndex = i
                    gvCIM.Columns.Item(myGF.Item(i)).Visible = True
                End If
            Next

        End With
        ' Runs after the visibility changes, so the widths are fitted to the columns the user will
        ' actually see.
        gvCIM.BestFitColumns()
    End Sub

#End Region

#Region "Grid Cim Lfs"

    ''' <summary>
    ''' Fires for each view registered with gcCIM. The IsDetailView check skips the master view,
    ''' which is already configured by SetColumnKopf, so only the detail views are formatted here.
    ''' </summary>
    Private Sub gcCIM_ViewRegistered(sender As Object, e As DevExpress.XtraGrid.ViewOperationEventArgs) Handles gcCIM.ViewRegistered
        With e.View
            If .IsDetailView = True Then
                With CType(e.View, DevExpress.XtraGrid.Views.Grid.GridView)
                    For icol As Integer = 0 To .Columns.Count - 1
                        ' Each caption is first taken from getCaptionLFS, using the field name and
                        ' the current caption. The Select Case below then overwrites it for
                        ' AUSWAHL and ID_CIM_KOPF.
                        .Columns.Item(icol).Caption = getCaptionLFS(.Columns.Item(icol).FieldName,
                                                                    .Columns.Item(icol).Caption)
                        ' ID_CIM_KOPF is the only detail column that stays editable and focusable;
                        ' all others are locked.
                        If .Columns.Item(icol).FieldName <> "ID_CIM_KOPF" Then
                            .Columns.Item(icol).OptionsColumn.AllowEdit = False
                            .Columns.Item(icol).OptionsColumn.AllowFocus = False
                            .Columns.Item(icol).OptionsColumn.ReadOnly = True
                            .Columns.Item(icol).OptionsColumn.TabStop = False
                        End If
                        Select Case .Columns.Item(icol).FieldName
                            Case "AUSWAHL"
                                .Columns.Item(icol).Caption = Me.ColString.Item("5145")
                                ' Places AUSWAHL directly after ID_CIM_KOPF, which is set to
                                ' position 0 below.
                                .Columns(icol).VisibleIndex = 1
                            Case "ID_CIM_KOPF"
                                .Columns.Item(icol).Caption = Me.ColString.Item("228")
                                .Columns.Item(icol).OptionsColumn.AllowEdit = True
                                .Columns.Item(icol).OptionsColumn.AllowFocus = True
                                .Columns.Item(icol).OptionsColumn.ReadOnly = False
                                .Columns.Item(icol).OptionsColumn.TabStop = True
                                .Columns.Item(icol).OptionsColumn.AllowShowHide = False
                                .Columns(icol).VisibleIndex = 0
                                ' The key column of the detail view gets its own button editor
                                ' from LfsButtonEdit. That editor calls ShowGridHelpLFSDetail
                                ' rather than the master handler.
                                .Columns.Item(icol).ColumnEdit = LfsButtonEdit(AddressOf Me.ShowGridHelpLFSDetail)
                            Case "MENGE"
                                ' Shows quantities with two decimals; for example, 3.5 is
                                ' displayed as 3.50.
                                gvColumnFormat(.Columns.Item(icol), "0.00")
                            ' Technical fields are both hidden and removed from the customization
                            ' form, so the user cannot show them again.
                            Case "GUID_GROUPING", "KEY_FIELD"
                                .Columns.Item(icol).OptionsColumn.ShowInCustomizationForm = False
                                .Columns.Item(icol).Visible = False
                            Case Else
                                ' Unlike the master view, this test has no underscore, so any
                                ' remaining field starting with ID is hidden, for example
                                ' ID_ARTIKEL or IDENT. ID_CIM_KOPF never reaches this branch
                                ' because its own case matches first, so it stays visible.
                                If .Columns.Item(icol).FieldName.StartsWith("ID") Then
                                    .Columns.Item(icol).OptionsColumn.ShowInCustomizationForm = False
                                    .Columns.Item(icol).Visible = False
                                End If
                        End Select
                    Next
                    ' Runs once per registered detail view, after all column settings are applied,
                    ' and receives the view being registered.
                    DetailGridViewApperance(e.View)
                End With

            End If

        End With
    End Sub

#End Region
End Class
