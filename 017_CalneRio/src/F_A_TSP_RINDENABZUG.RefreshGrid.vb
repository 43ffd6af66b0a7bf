' Reloads a grid from the stored procedure wfp_TSP_RINDENABZUG_SEL, filtered by the value chosen
' in uchBerechnungsart. It then sets the caption and editor for each known column and hides all
' other columns. Finally it can move the focus to the row whose ID matches the given value.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraTreeList

Imports JalviVia
Imports JalviVia.C_GridDX
Imports DorlaVex

Partial Public Class F_A_TSP_RINDENABZUG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Refreshes"
    ''' <summary>
    ''' A pSelID of 0 skips refocusing. Any other value is searched for as display text in the ID
    ''' column.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        ' Starts at 0, is passed as the start row handle for the search, and is then overwritten
        ' with the search result.
        Dim loLookID As Integer

        gcRindenabzug.DataSource = C_Data.Table("wfp_TSP_RINDENABZUG_SEL", C_Data.ParBindInt32("BERECHNUNGSART", uchBerechnungsart.ValueID))

        With gvRindenabzug
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "BERECHNUNGSART"
                        .Columns(i).Caption = "Berechnungsart$"
                        ' The three lookup rows are built inline rather than read from a table.
                        ' The column is still hidden on the next line.
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT 1 AS ID, '%' AS KURZ, 'Prozent$' AS LANG UNION ALL " _
                                                                                      & "SELECT 2 AS ID, 'cm' AS KURZ, 'Zentimeter$' AS LANG UNION ALL " _
                                                                                      & "SELECT 3 AS ID, 'cm+i' AS KURZ, 'Zentimeter interpolied$' AS LANG "))
                        .Columns(i).Visible = False

                    Case "ID_T_HOLZART"
                        .Columns(i).Caption = "Holzart$"
                        ' Only rows whose UNZULASSIG is null or 0 are offered, sorted by LDNR.
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR"))

                    ' All four SW/RA branches apply identical settings. For example, field SW7
                    ' gets caption "SW7$", and a value of 3.5 shows as 3.50.
                    Case "SW1", "RA1", "SW2", "RA2", "SW3", "RA3", "SW4", "RA4", "SW5", "RA5"
                        .Columns(i).Caption = .Columns(i).FieldName & "$"
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##0.00")

                    Case "SW6", "RA6", "SW7", "RA7", "SW8", "RA8", "SW9", "RA9", "SW10", "RA10"
                        .Columns(i).Caption = .Columns(i).FieldName & "$"
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##0.00")

                    Case "SW11", "RA11", "SW12", "RA12", "SW13", "RA13", "SW14", "RA14", "SW15", "RA15"
                        .Columns(i).Caption = .Columns(i).FieldName & "$"
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##0.00")

                    Case "SW16", "RA16", "SW17", "RA17", "SW18", "RA18", "SW19", "RA19", "SW20", "RA20"
                        .Columns(i).Caption = .Columns(i).FieldName & "$"
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##0.00")

                    Case "GUELTIG_BIS"
                        .Columns(i).Caption = "Guelltig bis$"
                        .Columns(i).ColumnEdit = C_GridDX.FormatColDate
                    ' This hides every column not named above, including ID, which the search
                    ' below still uses.
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next

        End With

        gvRindenabzug.ClearGrouping()
        ' The rows must exist before the search below can find one.
        gcRindenabzug.ForceInitialize()
        gvRindenabzug.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            'Selektion setzen
            loLookID = gvRindenabzug.LocateByDisplayText(loLookID, gvRindenabzug.Columns("ID"), CStr(pSelID))
            ' Integer.MinValue is treated as no match, which leaves the focus where it was.
            If loLookID <> Integer.MinValue Then
                gvRindenabzug.FocusedRowHandle = loLookID
            End If
        End If

    End Sub

#End Region

End Class
