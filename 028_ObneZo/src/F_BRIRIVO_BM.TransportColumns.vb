' Localizes and lays out the columns of the transport grid view gvTransport on this form. Its one
' routine walks every column and sets a caption from ColString, using a numeric key chosen by the
' column's FieldName. It also removes a set of technical geo and ID fields from the customization
' form. It then hides every column and re-shows a fixed default set in a fixed order, so the grid
' opens with at most seven visible columns while the others stay available in the column chooser.
' Columns added to gvTransport after it runs get neither captions nor this default layout.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ObneZo.DataModel
Imports ObneZo.DataModel.Utilities
Imports System.Collections.Immutable
Imports ObneZo.DataModel.Queries
Imports ObneZo.DataModel.ModelApp.AppModel
Imports ObneZo.DataModel.ModelApp
Imports DevExpress.XtraPdfViewer.Forms

Partial Public Class F_BRIRIVO_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Makes two passes over gvTransport.Columns: captions first, then visibility. The order
    ''' matters because the second pass overrides every Visible value the first pass set.
    ''' </summary>
    Private Sub SetColumnTransportAufrag()
        With gvTransport
            Dim i As Integer
            For i = 0 To .Columns.Count - 1
                ' A column whose FieldName matches no case keeps its existing caption and stays in
                ' the customization form.
                Select Case .Columns(i).FieldName
                    Case "NUMMER" : .Columns(i).Caption = ColString("2192")
                    Case "ACL_ORGKURZ" : .Columns(i).Caption = ColString("91")
                    Case "POLTER_NUMMER" : .Columns(i).Caption = ColString("567")
                    Case "NUMMER_EXTERN" : .Columns(i).Caption = ColString("2193")
                    Case "DATUM_VON" : .Columns(i).Caption = ColString("2206")
                    Case "DATUM_BIS" : .Columns(i).Caption = ColString("2207")

                    Case "ANLIEFER_NR" : .Columns(i).Caption = ColString("2270")
                    Case "VERTRAG_KOPF_NUMMER" : .Columns(i).Caption = ColString("2194")
                    Case "VERTRAG_KOPF_KUNDE_NUMMER" : .Columns(i).Caption = ColString("2231")
                    ' Key 3371 is also used for TRANSPORT_VERTRAG_NR below, so both columns show
                    ' the same caption. Likewise, key 2231 serves both VERTRAG_KOPF_KUNDE_NUMMER
                    ' and KUNDE_VERTRAG_NR.
                    Case "VERTRAG_KOPF_TRANSPORT_NUMMER" : .Columns(i).Caption = ColString("3371")
                    Case "T_ZERT_ART1_KURZ" : .Columns(i).Caption = ColString("2196")
                    Case "T_ZERT_ART2_KURZ" : .Columns(i).Caption = ColString("2197")

                    Case "ADR_LAGERPLATZ_LAGERNAME" : .Columns(i).Caption = ColString("2142")
                    Case "T_LIEFERART_KURZ" : .Columns(i).Caption = ColString("2195")
                    Case "T_LIEFERART_KUNDE_KURZ" : .Columns(i).Caption = ColString("3365")

                    Case "ADR_KUNDE_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2198")
                    Case "ADR_EINKAUFER_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2200")
                    Case "ADR_LIEFERANT_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2201")
                    Case "ADR_SUBLIEFERANT_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2202")
                    Case "ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2203")
                    Case "ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2204")
                    Case "ADR_TRANSPORTER_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2199")
                    Case "ADR_LIEFERUNG_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2205")
                    Case "ADR_FAHRER_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2644")
                    Case "ADR_FRACHTZAHLER_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2643")
                    Case "ADR_ERSTELLER_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2642")

                    Case "ADR_ABHOLADRESSE_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2703")

                    Case "T_TRANSPORTMITTEL_KURZ" : .Columns(i).Caption = ColString("2209")
                    Case "IST_IMMER_BEFAHRBAR" : .Columns(i).Caption = ColString("2208")
                    Case "MENGE" : .Columns(i).Caption = ColString("2213")
                    Case "TRANSPORTMITTEL_NR" : .Columns(i).Caption = ColString("2210")

                    Case "IST_VORFRACHT" : .Columns(i).Caption = ColString("2212")
                    Case "T_ME_KURZ" : .Columns(i).Caption = ColString("511")
                    Case "T_HOLZART_KURZ" : .Columns(i).Caption = ColString("487")
                    Case "T_GKL_KURZ" : .Columns(i).Caption = ColString("495")
                    Case "T_HOLZSORTE_KURZ" : .Columns(i).Caption = ColString("2211")
                    Case "BEMERKUNG" : .Columns(i).Caption = ColString("2214")

                    Case "ORIGTRANSPORT_NR" : .Columns(i).Caption = ColString("3000")
                    Case "SUBTRANSPORT_NR" : .Columns(i).Caption = ColString("3001")

                    Case "AUFTRAG_KOPF_NAME" : .Columns(i).Caption = ColString("2093")
                    Case "LIEFERANT_VERTRAG_NR" : .Columns(i).Caption = ColString("3358")
                    Case "TRANSPORT_VERTRAG_NR" : .Columns(i).Caption = ColString("3371")
                    Case "KUNDE_VERTRAG_NR" : .Columns(i).Caption = ColString("2231")
                    Case "DIENSTLEISTER_VERTRAG_NR" : .Columns(i).Caption = ColString("3369")
                    Case "BESCHRAENKUNGEN" : .Columns(i).Caption = ColString("3361")

                    Case "TRANSPORT_BEDARF_NR" : .Columns(i).Caption = ColString("3362")
                    Case "LIEFERANT_PROJEKT_NR" : .Columns(i).Caption = ColString("3363")

                    ' The free date, text, number and bit fields come in groups of five, mapped to
                    ' consecutive keys 4306 through 4325, one key per field.
                    Case "FREIDATUM1" : .Columns(i).Caption = ColString("4306")
                    Case "FREIDATUM2" : .Columns(i).Caption = ColString("4307")
                    Case "FREIDATUM3" : .Columns(i).Caption = ColString("4308")
                    Case "FREIDATUM4" : .Columns(i).Caption = ColString("4309")
                    Case "FREIDATUM5" : .Columns(i).Caption = ColString("4310")

                    Case "FREITEXT1" : .Columns(i).Caption = ColString("4311")
                    Case "FREITEXT2" : .Columns(i).Caption = ColString("4312")
                    Case "FREITEXT3" : .Columns(i).Caption = ColString("4313")
                    Case "FREITEXT4" : .Columns(i).Caption = ColString("4314")
                    Case "FREITEXT5" : .Columns(i).Caption = ColString("4315")

                    Case "FREINUM1" : .Columns(i).Caption = ColString("4316")
                    Case "FREINUM2" : .Columns(i).Caption = ColString("4317")
                    Case "FREINUM3" : .Columns(i).Caption = ColString("4318")
                    Case "FREINUM4" : .Columns(i).Caption = ColString("4319")
                    Case "FREINUM5" : .Columns(i).Caption = ColString("4320")

                    Case "FREIBIT1" : .Columns(i).Caption = ColString("4321")
                    Case "FREIBIT2" : .Columns(i).Caption = ColString("4322")
                    Case "FREIBIT3" : .Columns(i).Caption = ColString("4323")
                    Case "FREIBIT4" : .Columns(i).Caption = ColString("4324")
                    Case "FREIBIT5" : .Columns(i).Caption = ColString("4325")

                    ' The Visible = False here is superseded by the hide-all pass below. The
                    ' lasting effect is ShowInCustomizationForm = False, which keeps these fields
                    ' out of the column chooser so users cannot show them again.
                    Case "TYP", "INFO", "ID_GEO_POSITION", "SRID", "ID_TABLE_GEO", "ID_TABLE", "GEO_BINARY" : .Columns(i).Visible = False : .Columns(i).OptionsColumn.ShowInCustomizationForm = False

                End Select
            Next

            ' Default visible columns in display order; each entry's list position becomes its
            ' VisibleIndex.
            Dim _fc As New List(Of String) From {"NUMMER", "DATUM_VON", "DATUM_BIS", "MENGE", "T_ME_KURZ", "POLTER_NUMMER", "VERTRAG_KOPF_KUNDE_NUMMER"}

            ' Hide everything first, so only the default set ends up visible, whatever layout the
            ' view had before.
            For i = 0 To .Columns.Count - 1
                .Columns(i).Visible = False
            Next

            For i = 0 To _fc.Count - 1
                ' The string indexer looks the column up by field name and yields Nothing when the
                ' view has no such column, and the check skips it. For example, if POLTER_NUMMER
                ' is absent, the other six columns are still shown in the same relative order.
                If Not .Columns(_fc(i)) Is Nothing Then
                    ' VisibleIndex is assigned before Visible so the column appears at its list
                    ' position rather than being appended at the end.
                    .Columns(_fc(i)).VisibleIndex = i
                    .Columns(_fc(i)).Visible = True
                End If
            Next

        End With
    End Sub

End Class
