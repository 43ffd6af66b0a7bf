' Shows a read-only summary of one record's header fields inside a formatted label. After
' construction, a caller passes the record id to Run. Run localizes the control, attaches the
' custom action menu and then calls RefreshData. RefreshData loads the field captions once and
' fetches the record through a stored procedure. It walks the first returned row column by column,
' appending a caption and a bold value for each recognized, non-empty column, then writes the
' finished markup string to lcKopf_Info in one assignment.
Imports DevExpress.Utils.Svg
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Public Class ucKopf_info

    ''' <summary>
    ''' Id of the record being shown; Run sets it and then passes it on to RefreshData.
    ''' </summary>
    Private IdRechKopf As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Entry point for the control; nothing is loaded or displayed until this runs, because the
    ''' constructor only builds the designer components.
    ''' </summary>
    Public Sub Run(pIdRechKopf As Integer)
        IdRechKopf = pIdRechKopf
        ' Localizes the control's own texts; the field captions used in RefreshData are loaded
        ' separately there.
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)

        ' The action helper is bound to this control instance but held only in a local variable,
        ' so it is set up once per Run call.
        Dim cFct = New CalneRio.C_FormAction(Me)
        cFct.InitCustomActionMenu()

        Me.RefreshData(IdRechKopf)

    End Sub

    Private Sub RefreshData(pIdRechKopf As Integer)
        ' Loads in one call every caption key used by the Select Case below, and loc is then read
        ' by those key strings; a new field case should add its key to this list so its caption is
        ' loaded with the rest.
        Dim loc = WfpLocCore.C_Loc.LoadColString(0, " 696, 698, 700, 701, 702, 704, 705, 706, 707, 729, 823, 824, 841," &
        "842, 843, 844, 845, 846, 847, 848, 849, 850, 851, 852, 853, 854, 855, 856, 857, 862, 863, 1082, 1472", "")

        Dim sql As String = "wfp_RECH_KOPF_SEL"
        ' The stored procedure receives the id as an Int32 parameter named ID_RECH_KOPF, and its
        ' result is treated as a single header row.
        Dim dt As DataTable = DorlaVex.C_Data.Table(sql,
            New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_RECH_KOPF", pIdRechKopf)})

        'table not empty
        If dt.Rows.Count <> 0 Then
            ' Only the first row is used and any further rows are ignored; if no row comes back,
            ' the label keeps whatever text it had before.
            Dim dr As DataRow = dt.Rows(0)
            Dim lcKopf As String = ""
            ' The display order follows the column order of the procedure's result, not the order
            ' of the Case branches, so reordering the display means reordering the selected
            ' columns.
            For i As Integer = 0 To dr.Table.Columns.Count - 1

                ' Skips empty strings and database nulls, since DBNull converts to an empty
                ' string; such fields produce no line at all.
                If dr(i).ToString() <> "" Then


                    ' Columns without a matching Case are left out. Every branch passes the text
                    ' built so far as {0} and appends its caption, then the value in bold, then a
                    ' break.
                    Select Case dr.Table.Columns(i).ColumnName


                        ' The record number is rendered one size larger and followed by an extra
                        ' break. For example, with caption C and value 4711, the appended markup
                        ' is "<size=+1><b>C 4711</b><br></size><br>".
                        Case "NUMMER"
                            'INFO
                            lcKopf = String.Format("{0}<size=+1><b>" & loc("696") & " {1}</b><br></size><br>", lcKopf, dr(i))

                        Case "LANG"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("700") & "  <b>{1}</b><br>", lcKopf, dr(i))
                        ' Date values are passed as text through the formatting helper with the
                        ' pattern dd.MM.yyyy; every DATUM and FREIDATUM branch below uses the same
                        ' call.
                        Case "DATUM_RECH"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("698") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        ' The flag is compared with True and shown as one of two localized texts
                        ' instead of its raw value.
                        Case "IST_NETTO"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("841") & "  <b>{1}</b><br>", lcKopf, If(dr(i) = True, loc("823"), loc("824")))

                        Case "DATUM_NETTO"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("701") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        Case "DATUM_SKONTO1"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("862") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        Case "DATUM_SKONTO2"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("863") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        Case "T_KAT_PREISE_LANG"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("842") & "  <b>{1}</b><br>", lcKopf, dr(i))
                        Case "LIEFERART_LANG"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("857") & " <b>{1}</b><br>", lcKopf, dr(i))
                        Case "DATUM_LIEFER"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("702") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        Case "DATUM_LEISTBRING"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("843") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        Case "ACL_ORG_LANG"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("844") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "FREIDATUM1"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("845") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        Case "FREIDATUM2"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("846") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        Case "FREIDATUM3"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("847") & " <b>{1}</b><br>", lcKopf, CalbeTra.c_format.to_string(dr(i).ToString(), "dd.MM.yyyy"))

                        Case "FREITEXT1"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("848") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "FREITEXT2"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("849") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "FREITEXT3"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("850") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "FREINUM1"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("851") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "FREINUM2"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("852") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "FREINUM3"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("853") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "T_RELTABLE1_LANG"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("854") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "T_RELTABLE2_LANG"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("855") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "T_RELTABLE3_LANG"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("856") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "NETTOPREIS_ABSCHLAG"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("704") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "FREMB_BELEG_NR"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("705") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "T_GESCHAEFTSFALL_KURZ"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("1082") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "T_ZAHLART_KURZ"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("1472") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "BEMERKUNG_INTERN"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("707") & " <b>{1}</b><br>", lcKopf, dr(i))

                        Case "BEMERKUNG_EXTERN"
                            'INFO
                            lcKopf = String.Format("{0}" & loc("706") & " <b>{1}</b><br>", lcKopf, dr(i))

                    End Select

                End If
            Next i
            ' Assigned once after the loop, so the label is updated a single time with the
            ' complete markup rather than once per field.
            lcKopf_Info.Text = lcKopf

        End If
    End Sub
End Class
