' Creates, prints and previews the four stage documents of an order (KALKUL, ANGEBOT, BESTAT,
' ABNAHME), picked by the tab that is currently selected, and recentres the map when the
' organisation changes. The stages form a chain: each new stage after KALKUL gets a fresh header
' row in AUFTRAG_KOPF_WAREN, takes its column layout from the previous stage when there is no
' standard model, and copies the AUFTRAG_WAREN rows of the previous TYP for the same order. The
' stage IDs (IdAuftrag_Kalkul, IdAuftragAngebot, IdAuftragBestat, IdAuftragAbnahme) are form state
' shared between these handlers and the stage controls, so a stage should be created only after
' the one before it. Printing and preview both refuse to run while the stage has no article rows.
Imports CylaRa
Imports ObneZo.c_verm
Imports C_Layout = LanviVo.C_Layout
Imports CalbeTra
Imports System.IO.Path
Imports ObraBex
Imports LanviVo
Imports DorlaVex
Imports JalviVia
Imports MidetorNGrep
Imports JaldeRio
Imports CalneRio
Imports GMap
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Konstanten "
#End Region

#Region " Deklaration "


#End Region

#Region " F-Events "
#End Region

#Region " M-Events "

    '''' *****************************************************************
    '''' <summary>
    '''' Neue Kalkulation/Angebot/Bestatigung/Abnahme anlegen
    ''''  
    '''' </summary>
    '''' <param name="sender">
    ''''    Type: Object
    '''' </param>
    '''' <param name="e">
    ''''    Type: ItemClickEventArgs
    '''' </param>
    '''' *****************************************************************
    Private Sub bbiNewKalkulation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewKalkulation.ItemClick,
         bbiNewAngebot.ItemClick, bbiNewBestatigung.ItemClick, bbiNewAbnahme.ItemClick

        ' Stays 0 when no price level is found; 0 is later written to the database as NULL rather
        ' than as an ID.
        Dim IDKatpreise As Integer = 0
        Dim SQLinCopyddArtikelSpalten As String = ""
        ' The tab page name decides both the price level source and which stage is rebuilt below,
        ' so both branches must stay in step with the Select Case.
        Dim NameSelectedTabPage As String = CType(xtcAuftrag.SelectedTabPage, Control).Name
        Dim dtArtikels, dtPreis, dtAuftragKopfWaren As DataTable
        Dim intAusreiline, intSpalte As Integer
        Dim strColname As String

        'Preisstufe bestimmen
        If NameSelectedTabPage = xtpKalkulation.Name Then
            ' Two passes: the first permitted level by LDNR is taken as a fallback, then replaced
            ' by the first level also flagged STANDART = 1 if there is one. Example: permitted
            ' rows LDNR 1 → ID 7 and LDNR 2 → ID 9 with STANDART = 1 give IDKatpreise = 9; without
            ' any STANDART row it stays 7.
            dtPreis = C_Data.Table("SELECT ID FROM T_KAT_PREISE WHERE UNZULASSIG=0 ORDER BY LDNR")
            If dtPreis.Rows.Count <> 0 Then IDKatpreise = CInt(dtPreis.Rows(0)(0))
            dtPreis = Nothing
            dtPreis = C_Data.Table("SELECT ID FROM T_KAT_PREISE WHERE UNZULASSIG=0 AND STANDART = 1 ORDER BY LDNR")
            If dtPreis.Rows.Count <> 0 Then IDKatpreise = CInt(dtPreis.Rows(0)(0))
            dtPreis = Nothing
        ElseIf NameSelectedTabPage = xtpAngebot.Name Or
                NameSelectedTabPage = xtpBestatigung.Name Or
                NameSelectedTabPage = xtpAbnahme.Name Then
            ' Later stages inherit the price level of the order's KALKUL header; a missing header
            ' or a NULL value leaves IDKatpreise at 0.
            dtAuftragKopfWaren = C_Data.Table("SELECT ID_T_KAT_PREISE FROM AUFTRAG_KOPF_WAREN WHERE TYP = 'KALKUL' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf)
            If dtAuftragKopfWaren.Rows.Count > 0 AndAlso Not IsDBNull(dtAuftragKopfWaren.Rows(0)(0)) Then IDKatpreise = CInt(dtAuftragKopfWaren.Rows(0)(0))
            dtAuftragKopfWaren = Nothing
            ' TOP 0 returns no rows, only the table schema, so the column list follows the live
            ' table definition.
            dtArtikels = C_Data.Table("SELECT TOP 0 * FROM AUFTRAG_WAREN")
            intAusreiline = dtArtikels.Columns.Count() - 1
            ' Builds a comma-prefixed column list without ID and TYP. Example: columns ID, TYP, A,
            ' B give ",A,B", which becomes "INSERT INTO AUFTRAG_WAREN (TYP,A,B) SELECT
            ' 'ANGEBOT',A,B ...". TYP is replaced by the new stage literal, and ID is left out so
            ' that the copies do not reuse the IDs of the source rows.
            For intSpalte = 0 To intAusreiline
                strColname = dtArtikels.Columns(intSpalte).ColumnName
                If strColname <> "ID" And strColname <> "TYP" Then
                    SQLinCopyddArtikelSpalten = SQLinCopyddArtikelSpalten & "," & dtArtikels.Columns(intSpalte).ColumnName
                End If
            Next
            dtArtikels = Nothing
        End If

        Select Case CType(xtcAuftrag.SelectedTabPage, Control).Name
            Case xtpKalkulation.Name
                ' An existing stage is thrown away and rebuilt; answering anything but Yes at the
                ' prompt aborts before any row is deleted.
                If IdAuftrag_Kalkul <> 0 Then
                    If ExistArtikel(IdAuftrag_Kalkul) Then
                        If C_MssgBox.Meldung("SI-AU-03", ucMssgBoxTyp.vbQuestionMssgBox, "", "") <> MsgBoxResult.Yes Then Exit Sub
                    End If
                    ' Article rows are deleted first, because they are found only through a join
                    ' on the header row; deleting the header first would leave them unmatched. The
                    ' join matches by TYP and order, so every KALKUL article of this order is
                    ' removed.
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_WAREN FROM AUFTRAG_WAREN INNER JOIN AUFTRAG_KOPF_WAREN ON AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP AND AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_WAREN.ID_AUFTRAG_KOPF WHERE AUFTRAG_KOPF_WAREN.ID = " & IdAuftrag_Kalkul)
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_KOPF_WAREN_DOKUMENTE WHERE ID_AUFTRAG_KOPF_WAREN = " & IdAuftrag_Kalkul)
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_KOPF_WAREN WHERE ID = " & IdAuftrag_Kalkul)
                    IdAuftrag_Kalkul = 0
                End If
                'Insert into KopfArtikel,create ID_AUFTRAG_KOPF_WAREN
                C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftrag_Kalkul,
                                        {{"ID_AUFTRAG_KOPF", IdAuftragKopf},
                                         {"TYP", "KALKUL"},
                                         {"ID_ACL", C_SharedData.ID_ACL},
                                         {"ID_USERS", C_SharedData.ID_User},
                                         {"DATUM", "GETDATE()"},
                                         {"ID_T_KAT_PREISE", IIf(IDKatpreise = 0, System.DBNull.Value, IDKatpreise)},
                                         {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                         {"DATUM_ANDERUNG", "GETDATE()"}
                                        })

                ' ID_Prev is 0 for the first stage, so when there is no standard model there is no
                ' earlier layout to copy from.
                SetStandardModelle_Spalten(IdAuftrag_Kalkul, 0)
                SetZusTextStandard(IdAuftrag_Kalkul, 1)
                SetZusTextStandard(IdAuftrag_Kalkul, 2)
                ' The control must get the new ID before Run and SetModel, so that it loads the
                ' new header and not the deleted one.
                ucKalkul.ID_AUFTRAG_KOPF_WAREN = IdAuftrag_Kalkul
                bciNicht_Notig_Kalkulation.Checked = False
                ucKalkul.Run(bolReadOnly)
                ucKalkul.SetModel()
            Case xtpAngebot.Name
                If IdAuftragAngebot <> 0 Then
                    If ExistArtikel(IdAuftragAngebot) Then
                        If C_MssgBox.Meldung("SI-AU-04", ucMssgBoxTyp.vbQuestionMssgBox, "", "") <> MsgBoxResult.Yes Then Exit Sub
                    End If
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_WAREN FROM AUFTRAG_WAREN INNER JOIN AUFTRAG_KOPF_WAREN ON AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP AND AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_WAREN.ID_AUFTRAG_KOPF WHERE AUFTRAG_KOPF_WAREN.ID = " & IdAuftragAngebot)
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_KOPF_WAREN_DOKUMENTE WHERE ID_AUFTRAG_KOPF_WAREN = " & IdAuftragAngebot)
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_KOPF_WAREN WHERE ID = " & IdAuftragAngebot)
                    IdAuftragAngebot = 0
                End If
                'Insert into KopfArtikel,create ID_AUFTRAG_KOPF_WAREN
                C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftragAngebot,
                                        {{"ID_AUFTRAG_KOPF", IdAuftragKopf},
                                         {"TYP", "ANGEBOT"},
                                         {"ID_ACL", C_SharedData.ID_ACL},
                                         {"ID_USERS", C_SharedData.ID_User},
                                         {"DATUM", "GETDATE()"},
                                         {"ID_T_KAT_PREISE", IIf(IDKatpreise = 0, System.DBNull.Value, IDKatpreise)},
                                         {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                         {"DATUM_ANDERUNG", "GETDATE()"}
                                        })
                SetZusTextStandard(IdAuftragAngebot, 1)
                SetZusTextStandard(IdAuftragAngebot, 2)
                ' The layout falls back to the KALKUL header's CONFIG_WAREN; IdAuftrag_Kalkul is 0
                ' if no calculation exists.
                SetStandardModelle_Spalten(IdAuftragAngebot, IdAuftrag_Kalkul)
                ' Copies the KALKUL article rows of this order as ANGEBOT rows. If there are none,
                ' no rows are inserted and the offer starts empty.
                C_Data.ExecuteSQL("INSERT INTO AUFTRAG_WAREN (TYP" & SQLinCopyddArtikelSpalten & ") " &
                                 "SELECT 'ANGEBOT'" & SQLinCopyddArtikelSpalten & " " &
                                 "FROM AUFTRAG_WAREN " &
                                 "WHERE AUFTRAG_WAREN.TYP = 'KALKUL' AND " &
                                 "AUFTRAG_WAREN.ID_AUFTRAG_KOPF = " & IdAuftragKopf)
                ucAngebot.ID_AUFTRAG_KOPF_WAREN = IdAuftragAngebot
                bciNicht_Notig_Angebot.Checked = False
                ucAngebot.Run(bolReadOnly)
                ucAngebot.SetModel()
            Case xtpBestatigung.Name
                If IdAuftragBestat <> 0 Then
                    If ExistArtikel(IdAuftragBestat) Then
                        If C_MssgBox.Meldung("SI-AU-05", ucMssgBoxTyp.vbQuestionMssgBox, "", "") <> MsgBoxResult.Yes Then Exit Sub
                    End If
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_WAREN FROM AUFTRAG_WAREN INNER JOIN AUFTRAG_KOPF_WAREN ON AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP AND AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_WAREN.ID_AUFTRAG_KOPF WHERE AUFTRAG_KOPF_WAREN.ID = " & IdAuftragBestat)
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_KOPF_WAREN_DOKUMENTE WHERE ID_AUFTRAG_KOPF_WAREN = " & IdAuftragBestat)
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_KOPF_WAREN WHERE ID = " & IdAuftragBestat)
                    IdAuftragBestat = 0
                End If
                'Insert into KopfArtikel,create ID_AUFTRAG_KOPF_WAREN
                C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftragBestat,
                                        {{"ID_AUFTRAG_KOPF", IdAuftragKopf},
                                         {"TYP", "BESTAT"},
                                         {"ID_ACL", C_SharedData.ID_ACL},
                                         {"ID_USERS", C_SharedData.ID_User},
                                         {"DATUM", "GETDATE()"},
                                         {"ID_T_KAT_PREISE", IIf(IDKatpreise = 0, System.DBNull.Value, IDKatpreise)},
                                         {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                         {"DATUM_ANDERUNG", "GETDATE()"}
                                        })
                ' The layout falls back to the offer's configuration, continuing the chain.
                SetStandardModelle_Spalten(IdAuftragBestat, IdAuftragAngebot)

                ' The source TYP is ANGEBOT, so the confirmation reflects whatever state the
                ' offer's articles are in right now.
                C_Data.ExecuteSQL("INSERT INTO AUFTRAG_WAREN (TYP" & SQLinCopyddArtikelSpalten & ") " &
                                  "SELECT 'BESTAT'" & SQLinCopyddArtikelSpalten & " " &
                                  "FROM AUFTRAG_WAREN " &
                                  "WHERE AUFTRAG_WAREN.TYP = 'ANGEBOT' AND " &
                                  "AUFTRAG_WAREN.ID_AUFTRAG_KOPF = " & IdAuftragKopf)
                ucBestat.ID_AUFTRAG_KOPF_WAREN = IdAuftragBestat
                bciNicht_Notig_Bestatigung.Checked = False
                ucBestat.Run(bolReadOnly)
                ucBestat.SetModel()
            Case xtpAbnahme.Name
                If IdAuftragAbnahme <> 0 Then
                    If ExistArtikel(IdAuftragAbnahme) Then
                        If C_MssgBox.Meldung("SI-AU-06", ucMssgBoxTyp.vbQuestionMssgBox, "", "") <> MsgBoxResult.Yes Then Exit Sub
                    End If
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_WAREN FROM AUFTRAG_WAREN INNER JOIN AUFTRAG_KOPF_WAREN ON AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP AND AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_WAREN.ID_AUFTRAG_KOPF WHERE AUFTRAG_KOPF_WAREN.ID = " & IdAuftragAbnahme)
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_KOPF_WAREN_DOKUMENTE WHERE ID_AUFTRAG_KOPF_WAREN = " & IdAuftragAbnahme)
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_KOPF_WAREN WHERE ID = " & IdAuftragAbnahme)
                    IdAuftragAbnahme = 0
                End If
                'Insert into KopfArtikel,create ID_AUFTRAG_KOPF_WAREN
                C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftragAbnahme,
                                        {{"ID_AUFTRAG_KOPF", IdAuftragKopf},
                                         {"TYP", "ABNAHME"},
                                         {"ID_ACL", C_SharedData.ID_ACL},
                                         {"ID_USERS", C_SharedData.ID_User},
                                         {"DATUM", "GETDATE()"},
                                         {"ID_T_KAT_PREISE", IIf(IDKatpreise = 0, System.DBNull.Value, IDKatpreise)},
                                         {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                         {"DATUM_ANDERUNG", "GETDATE()"}
                                        })
                SetStandardModelle_Spalten(IdAuftragAbnahme, IdAuftragBestat)
                ' The copy comes from BESTAT, the last link of the chain before acceptance.
                C_Data.ExecuteSQL("INSERT INTO AUFTRAG_WAREN (TYP" & SQLinCopyddArtikelSpalten & ") " &
                                  "SELECT 'ABNAHME'" & SQLinCopyddArtikelSpalten & " " &
                                  "FROM AUFTRAG_WAREN " &
                                  "WHERE AUFTRAG_WAREN.TYP = 'BESTAT' AND " &
                                  "AUFTRAG_WAREN.ID_AUFTRAG_KOPF = " & IdAuftragKopf)
                ucAbnahme.ID_AUFTRAG_KOPF_WAREN = IdAuftragAbnahme
                bciNicht_Notig_Abnahme.Checked = False
                ucAbnahme.Run(bolReadOnly)
                ucAbnahme.SetModel()
        End Select
        ' Writes the chosen price level to every stage header of the order, not just the new one,
        ' so all stages share one level.
        C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_KAT_PREISE = " & IIf(IDKatpreise = 0, "NULL", IDKatpreise) & " WHERE ID_AUFTRAG_KOPF = " & IdAuftragKopf)

        ' Selects the matching price level item in the ribbon combo; if nothing matches (for
        ' example IDKatpreise = 0), the shown value is left as it was.
        For intSpalte = 0 To ricbKatPreise.Items.Count - 1
            If ricbKatPreise.Items(intSpalte).ID = IDKatpreise Then
                beiKatPreise.EditValue = ricbKatPreise.Items(intSpalte)
                Exit For
            End If
        Next
        EnableButtons(True)

    End Sub


    '''' *****************************************************************
    '''' <summary>
    '''' Setzen des Standard-Modells der Spalten
    ''''  
    '''' </summary>
    '''' <param name="ID_AUFTRAG_KOPF_WAREN">
    ''''    Type: Integer
    '''' </param>
    '''' <param name="ID_Prev">
    ''''    Type: Integer
    '''' </param>
    '''' *****************************************************************
    Private Sub SetStandardModelle_Spalten(ID_AUFTRAG_KOPF_WAREN As Integer, ID_Prev As Integer)

        Dim dt As DataTable

        ' A standard model for VIEW_AUFTRAG_ARTIKEL takes priority over the previous stage's
        ' configuration.
        dt = C_Data.Table(C_Uni.StandardModel("VIEW_AUFTRAG_ARTIKEL"))
        If dt.Rows.Count > 0 Then
            ' Single quotes are doubled so that the model text stays one SQL string literal.
            C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET " &
                                  "CONFIG_WAREN = '" & dt.Rows(0)("MODEL").ToString.Replace("'", "''") & "' " &
                                  "WHERE ID = " & ID_AUFTRAG_KOPF_WAREN)
        Else
            dt = Nothing
            ' Fallback: copy CONFIG_WAREN from the previous stage header; if that row does not
            ' exist, the new header's configuration is left untouched.
            dt = C_Data.Table("SELECT CONFIG_WAREN FROM AUFTRAG_KOPF_WAREN WHERE ID = " & ID_Prev)
            If dt.Rows.Count > 0 Then
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET " &
                              "CONFIG_WAREN = '" & dt.Rows(0)("CONFIG_WAREN").ToString.Replace("'", "''") & "' " &
                              "WHERE ID = " & ID_AUFTRAG_KOPF_WAREN)
            End If
        End If
        dt = Nothing
    End Sub

    '''' *****************************************************************
    '''' <summary>
    '''' Setzten der Ueberschiften 
    ''''  
    '''' </summary>
    '''' <param name="ID_AUFTRAG_KOPF_WAREN">
    ''''    Type: Integer
    '''' </param>
    '''' <param name="ZusTextIndex">
    ''''    Type: Integer
    '''' </param>
    '''' *****************************************************************
    Private Sub SetZusTextStandard(ID_AUFTRAG_KOPF_WAREN As Integer, ZusTextIndex As Integer)

        Dim dt As DataTable

        ' ZusTextIndex selects slot 1 or 2, and the index is pasted into the column names
        ' ZUS_TEXT_RTF1/2 and ID_T_ZUSTEXTE1/2. Nothing is written when the query finds no
        ' standard text.
        dt = C_Data.Table(SQL_ZustexfRTF(ZusTextIndex, True, "AUFTRAG_KOPF_WAREN", ID_AUFTRAG_KOPF_WAREN, 0))
        If dt.Rows.Count > 0 Then
            ' Copies the rich text and its ID from T_ZUSTEXTE, picked by the ID found above, into
            ' the numbered slot columns.
            C_Data.ExecuteSQL(" UPDATE AUFTRAG_KOPF_WAREN SET " &
                              "ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH , " &
                              "ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID " &
                              " FROM AUFTRAG_KOPF_WAREN LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = " & dt.Rows(0)("ID") &
                              " WHERE AUFTRAG_KOPF_WAREN.ID=0" & ID_AUFTRAG_KOPF_WAREN)
        End If
        dt = Nothing
    End Sub

    Private Sub uchACLorg_ValueChanged() Handles uchACLorg.ValueChanged
        ' An empty selection is ignored, so IdACL keeps its previous value.
        If uchACLorg.ValueID <> "" Then
            Me.IdACL = CInt(Me.uchACLorg.ValueID)
            ' The map is recentred only for an order that is not yet saved and has no marker, so a
            ' position the user already set is not moved.
            If Me.IdAuftragKopf = 0 AndAlso Me.goKopf.Markers.Count = 0 Then Me.MapControl.Position = GetAuftragMapDefaultPosition()
        End If
    End Sub


    Private Sub bbiDruck_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDruck.ItemClick
        Dim FileNameReport As String
        Dim TypWaren As String = ""

        ' Maps the selected tab to its TYP; any other tab leaves TypWaren empty and the handler
        ' returns.
        Select Case CType(Me.xtcAuftrag.SelectedTabPage, Control).Name
            Case xtpKalkulation.Name
                TypWaren = "KALKUL"
            Case xtpAngebot.Name
                TypWaren = "ANGEBOT"
            Case xtpBestatigung.Name
                TypWaren = "BESTAT"
            Case xtpAbnahme.Name
                TypWaren = "ABNAHME"
        End Select

        If TypWaren = "" Then Exit Sub
        ' Counts the article rows joined to this stage's header; zero means there is nothing to
        ' print, so a message is shown and the handler stops.
        If C_Data.Table("SELECT COUNT( AUFTRAG_WAREN.ID) CNT " & _
                " FROM AUFTRAG_KOPF_WAREN INNER JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF" & _
                " AND AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP WHERE  AUFTRAG_KOPF_WAREN.TYP = '" & TypWaren & "'" & _
                " AND AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF = " & Me.IdAuftragKopf).Rows(0)(0) = 0 Then
            C_MssgBox.Meldung("FE-AU-02{Es werden keine Waren ausgewählt.}", ucMssgBoxTyp.vbExlameMssgBox, "", "")
            Exit Sub
        End If
        FileNameReport = ""
        ' The button's Tag may hold a report file path. An empty Tag passes "" to ReportAktualize,
        ' while a path that does not exist stops with a message naming the path and the caption.
        If bbiDruck.Tag <> "" Then
            If New IO.FileInfo(CStr(bbiDruck.Tag)).Exists Then
                FileNameReport = CStr(bbiDruck.Tag)
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}", ucMssgBoxTyp.vbExlameMssgBox, "", "")
                Exit Sub
            End If
        End If

        ' A non-empty result means a document was produced, so the stage control is reloaded and
        ' its PDF view is maximised. An empty result leaves the view as it is.
        If C_Auftrag.ReportAktualize(Me.IdAuftragKopf, TypWaren, FileNameReport) <> "" Then
            Select Case CType(Me.xtcAuftrag.SelectedTabPage, Control).Name
                Case xtpKalkulation.Name
                    ucKalkul.Run(bolReadOnly)
                    ucKalkul.MazimazedPdfDoument()
                Case xtpAngebot.Name
                    ucAngebot.Run(bolReadOnly)
                    ucAngebot.MazimazedPdfDoument()
                Case xtpBestatigung.Name
                    ucBestat.Run(bolReadOnly)
                    ucBestat.MazimazedPdfDoument()
                Case xtpAbnahme.Name
                    ucAbnahme.Run(bolReadOnly)
                    ucAbnahme.MazimazedPdfDoument()
            End Select
        End If

    End Sub

    Private Sub bbiRepPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim TypWaren As String = ""
        Dim numRows As Integer
        Dim rowsWaren() As DevExpress.XtraReports.UI.XRTableRow

        ' Same tab-to-TYP mapping and empty-stage check as in bbiDruck_ItemClick.
        Select Case CType(Me.xtcAuftrag.SelectedTabPage, Control).Name
            Case xtpKalkulation.Name
                TypWaren = "KALKUL"
            Case xtpAngebot.Name
                TypWaren = "ANGEBOT"
            Case xtpBestatigung.Name
                TypWaren = "BESTAT"
            Case xtpAbnahme.Name
                TypWaren = "ABNAHME"
        End Select

        If TypWaren = "" Then Exit Sub
        If C_Data.Table("SELECT COUNT( AUFTRAG_WAREN.ID) CNT " & _
                " FROM AUFTRAG_KOPF_WAREN INNER JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF" & _
                " AND AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP WHERE  AUFTRAG_KOPF_WAREN.TYP = '" & TypWaren & "'" & _
                " AND AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF = " & Me.IdAuftragKopf).Rows(0)(0) = 0 Then
            C_MssgBox.Meldung("FE-AU-02{Es werden keine Waren ausgewählt.}", ucMssgBoxTyp.vbExlameMssgBox, "", "")
            Exit Sub
        End If

        numRows = 0
        ' numRows starts at 0 and is handed to GenTabrowWaren together with the generated table
        ' rows; both are then passed to the report builder.
        rowsWaren = C_Auftrag.GenTabrowWaren(Me.IdAuftragKopf, TypWaren, numRows)

        Dim form As New F_R_PrintRibb

        ' The preview button uses an empty report name, while any other item passes its Tag as the
        ' report name, so those items must carry a non-empty Tag.
        If e.Item.Name = bbiReportPreview.Name Then
            form.PrintReport(C_Reports.Get_R_Auftrag("", Me.IdAuftragKopf, TypWaren, rowsWaren, numRows))
        Else
            form.PrintReport(C_Reports.Get_R_Auftrag(e.Item.Tag.ToString(), Me.IdAuftragKopf, TypWaren, rowsWaren, numRows))
        End If

        ' ShowDialog blocks until the print form closes, and only then is it disposed and the
        ' report list rebuilt.
        form.ShowDialog()
        form.Dispose()

        InitReportsList()

    End Sub


#End Region

End Class
