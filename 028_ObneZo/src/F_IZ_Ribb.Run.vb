' Prepares and opens a ribbon grid form for one module type code. It picks the second-panel field,
' the model key, the column, selection and combination models, the toolbar visibility, the Excel
' templates and the AI behavior, then shows the form either modal or modeless. RunMDI sets the
' shared fields TypIZ, UpdFieldValue, SelFieldID and ModelKod, which IsModal and
' RefreshFormCaption later read, so those fields must be set before either is called. In modal
' mode the session temp tables are created before ShowDialog and dropped after it returns.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.AIIntegration.WinForms
Imports DevExpress.Utils.Behaviors
Imports Microsoft.Data.SqlClient
Imports MidetorAI
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo
Imports CalneRio
Imports MidetorNGgen

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns False for modeless forms. For modal forms it returns bolChange when pAddCaption is
    ''' empty and bolRun otherwise.
    ''' </summary>
    Public Function RunMDI(ByVal pTypIZ As String, ByVal pUpdFieldValue As Integer, pReadOnly As Boolean, pAddCaption As String) As Boolean
        TypIZ = pTypIZ
        bolReadOnly = pReadOnly

        C_Position.LoadFormDX(Me)
        C_Loc.LoadFormStrings(Me, True)
        Dim objAction = New C_FormAction(Me)
        objAction.InitCustomActionMenu()

        ' Resets the per-run state so that values left over from a previous call do not leak into
        ' this one.
        SpecialAnderung = False
        bolChange = False
        SelFieldID = 0
        UpdFieldValue = pUpdFieldValue
        ' RECHANDR_HDS is folded into ANDERUNG_HDS with SpecialAnderung set, so every later check,
        ' including IsModal, treats it as ANDERUNG_HDS.
        If TypIZ = "RECHANDR_HDS" Then
            SpecialAnderung = True
            TypIZ = "ANDERUNG_HDS"
        End If
        ' ModelKod starts as the type code and becomes the suffix for the VIEW_, SEL_ and KOMBI_
        ' model names. For example, RECH_HDS with address type X gives RECH_HDS_X, so the lookups
        ' use VIEW_RECH_HDS_X.
        ModelKod = TypIZ
        If TypIZ = "RECH_HDS" And UpdFieldValue <> 0 Then
            SelFieldID = 39
            ' Looks up the address category type of the invoice header so that each category gets
            ' its own models.
            Dim tArt = C_Data.Table("Select T_KAT_ADRESS.TYP From RECH_KOPF Left Join T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID = " & UpdFieldValue)
            ModelKod = ModelKod & "_" & tArt.Rows(0).Item("TYP")
            tArt = Nothing
        ElseIf TypIZ = "LAGER_HDS" Then
            SelFieldID = 39
        ElseIf TypIZ = "BM_HDS" Then
            SelFieldID = 39
        ElseIf TypIZ = "ANDERUNG_HDS" Then
            SelFieldID = 39
        ElseIf TypIZ = "ANGEBOT_HDS" Then
            SelFieldID = 39
        ElseIf TypIZ = "ABRECHNUNG" Then
            SelFieldID = 39
            ' Here UpdFieldValue is used directly as the address category ID, and the key is built
            ' with the RECH_HDS prefix, so these runs share the invoice models.
            Dim tArt = C_Data.Table("Select TYP From T_KAT_ADRESS WHERE ID = " & UpdFieldValue)
            ModelKod = "RECH_HDS_" & tArt.Rows(0).Item("TYP")
            tArt = Nothing
        ElseIf TypIZ = "KVIZ" And UpdFieldValue <> 0 Then
            SelFieldID = 1
            ' Creates #Incoterm, which is dropped only after the modal dialog closes.
            C_Incoterm_Matrix.temp_tbl("#Incoterm")
        ElseIf TypIZ = "AUFTRAG_HDS" Then
            SelFieldID = 39
        ElseIf TypIZ = "ANDERUNG_STEH" Then
            SelFieldID = 1
        ElseIf TypIZ = "ANDERUNG2_STEH" Then
            SelFieldID = 9
        ElseIf TypIZ = "LFS_RECH_WAREN" Then
            SelFieldID = 85
        ElseIf TypIZ = "RECH_HW" Then
            SelFieldID = 728
        End If
        If IsModal() Then
            ' The temp table exists only in modal mode and is dropped after ShowDialog returns. A
            ' modeless form never creates it.
            C_Data.ExecuteSQL("CREATE TABLE #IZ_ID (ID int PRIMARY KEY)")
        End If
        bsiAnzahl.Visibility = IIf(MidetorNGgen.C_Gen.TypGen(TypIZ) = "HAB", DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        ' SelFieldID 0 means there is no selected-data panel, so the second split panel and its
        ' ribbon items are hidden.
        sccMain.PanelVisibility = IIf(SelFieldID = 0, DevExpress.XtraEditors.SplitPanelVisibility.Panel1, DevExpress.XtraEditors.SplitPanelVisibility.Both)
        bbiLvSpaltenAusgewahlte.Visibility = IIf(SelFieldID = 0, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always)
        rpgAusgewahltesData.Visible = IIf(SelFieldID = 0, False, True)
        bciSpaltenWieOben.Visibility = IIf(SelFieldID = 0, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always)

        ' For ADR codes longer than 15 characters, the part starting at character 5 and running
        ' for Len-15 characters is the address type. For example, a 20-character code yields
        ' characters 5 to 9. The matching active category's LANG is appended to the caption.
        If Strings.Left(TypIZ, 3) = "ADR" And TypIZ.Length > 15 Then
            Dim tUsr As String = Mid(TypIZ, 5, Len(TypIZ) - 15)
            Dim tLang = C_Data.Table("SELECT T_KAT_ADRESS.LANG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.UNZULASSIG = 0  AND T_KAT_ADRESS.TYP= '" & Replace(tUsr, "'", "''") & "'")
            If tLang.Rows.Count > 0 Then
                Me.Text = Me.Text & " - " & tLang.Rows(0).Item("LANG").ToString
            End If
            tLang = Nothing
        End If
        cbMain = MidetorNGgen.C_Gen.FillModuleColumns(TypIZ, "")
        bsiZwischenSumme.Tag = ""
        ' ''Module mit Modellen versehen
        InitModelle_Spalten("VIEW_" & ModelKod)
        InitModelle_Selektion("SEL_" & ModelKod, "")
        ' ''KombiModelle rausfinden und laden
        Dim bolKombiCall As Boolean
        Dim i As Integer
        bolKombiCall = False
        ' A stored procedure returns the user's standard combination model for the current ACL.
        ' When a row comes back, the matching menu link is chosen and the separate selection and
        ' column model loading below is skipped.
        InitKombiModelle("KOMBI_" & ModelKod)
        Dim tCom As String = "midetor_MODELS_KOMBI_STANDARD_REL_SEL"
        Dim tPar As SqlParameter() = {C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
                                      C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                                      C_Data.ParBindNVarCh("RELATION", 50, "KOMBI_" & ModelKod)}
        Dim dtKombi As DataTable = C_Data.Table(tCom, tPar)
        If dtKombi.Rows.Count = 0 Then
            i = 0
        Else
            For i = 0 To bsiKombiModell.ItemLinks.Count - 1
                If bsiKombiModell.ItemLinks(i).Item.Name.ToString = dtKombi.Rows(0)(0).ToString Then Exit For
            Next
            ' When no link name matches, the For loop leaves i equal to Count, which is reset to 0
            ' so that indexing stays in range.
            i = IIf(i = bsiKombiModell.ItemLinks.Count, 0, i)
            bolKombiCall = True
        End If
        ' Link 0 is applied even when no standard combination exists, so the combination menu
        ' needs at least one link.
        KombiModel_Changed(bsiKombiModell.ItemLinks(i), Nothing)
        dtKombi = Nothing

        ' Without a standard combination, the user's standard selection model and then the
        ' standard column model are applied. Each one falls back to link 0 in the same way.
        If bolKombiCall = False Then
            Dim tSel As DataTable = C_Data.Table(C_Uni.StandardModel("SEL_" & ModelKod))
            If tSel.Rows.Count = 0 Then
                i = 0
            Else
                For i = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                    If bsiModel_Selektion.ItemLinks(i).Item.Name = tSel.Rows(0)(0).ToString Then Exit For
                Next
                i = IIf(i = bsiModel_Selektion.ItemLinks.Count, 0, i)
            End If
            Selection_Changed(bsiModel_Selektion.ItemLinks(i), Nothing)
            tSel = Nothing

            Dim tView As DataTable = C_Data.Table(C_Uni.StandardModel("VIEW_" & ModelKod))
            If tView.Rows.Count = 0 Then
                i = 0
            Else
                For i = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                    If bsiModel_Spalten.ItemLinks(i).Item.Name.ToString = tView.Rows(0)(0).ToString Then Exit For
                Next
                i = IIf(i = bsiModel_Spalten.ItemLinks.Count, 0, i)
            End If
            Model_Changed(bsiModel_Spalten.ItemLinks(i), Nothing)
            tView = Nothing
        End If

        ' CONFIG_HOLZ is split on "|" and is used only when it has at least three parts. For
        ' "A|B|C", part A goes to gvIZ2.Tag and part C goes to the subtotal item's Tag.
        If TypIZ = "RECH_HDS" Or TypIZ = "RECH_HW" Or TypIZ = "BM_HDS" Or TypIZ = "ANGEBOT_HDS" Or TypIZ = "AUFTRAG_HDS" Then
            Dim konfig As String()
            konfig = Nothing
            If TypIZ = "BM_HDS" Then
                konfig = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM BM_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, "|")
            ElseIf TypIZ = "ANGEBOT_HDS" Then
                konfig = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM ANGEBOT_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, "|")
            ElseIf TypIZ = "AUFTRAG_HDS" Then
                konfig = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM AUFTRAG_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, "|")
            Else
                Dim tKopf As DataTable = C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & UpdFieldValue)
                ' A missing invoice header yields Split(""), which has UBound 0, so both tags keep
                ' their defaults.
                konfig = Split(If(tKopf.Rows.Count > 0, tKopf.Rows(0).Item(0).ToString, ""), "|")
            End If
            If UBound(konfig) >= 2 Then
                gvIZ2.Tag = konfig(0)
                bsiZwischenSumme.Tag = konfig(2).ToString
            End If
            bsiZwischenSumme.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            bsiZwischenSumme.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
        'vorlage
        Dim Vorlage As String()
        pmExcelVorlage.ClearLinks()
        Dim Path As String
        Path = C_SharedData.PathPrintTempLates
        'Vorlagen bereithalten
        If Path <> "" And Strings.Right(Path, 1) = "\" Then Path = Strings.Left(Path, Len(Path) - 1)
        If System.IO.Directory.Exists(Path) = True Then
            Vorlage = System.IO.Directory.GetFiles(Path, "HIZ*.xltm")
            For i = 0 To UBound(Vorlage)
                Dim btn As New DevExpress.XtraBars.BarButtonItem()
                btn.Caption = System.IO.Path.GetFileName(Vorlage(i))
                btn.Tag = Vorlage(i)
                btn.ImageIndex = 48
                AddHandler btn.ItemClick, AddressOf ExcelVorlageClick
                pmExcelVorlage.AddItem(btn)
            Next
        End If
        EnableButtons()
        C_AppSettings.GetAppSettings(Of String)("SKIN_NAME")

        ' When the FILTERSPERREN setting is True, the whole selection group is disabled.
        rpgSelektion.Enabled = Not C_AppSettings.GetAppSettings(Of Boolean)("FILTERSPERREN")
        ' Custom Ribbon Action registrieren
        objAction.CustomRibbonAction(TypIZ, AddressOf GetSelectedIDs)

        ' A non-empty pAddCaption turns the form into a step with a Weiter button instead of
        ' Close, and it also selects bolRun as the modal result.
        If pAddCaption = "" Then
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.Text = Me.Text & StrDup(10, " ") & pAddCaption
        End If
        RefreshFormCaption()

        ' DevExpress AI kann aktiviert werden
        If Not LanviVo.C_Rights.IsNodeReadOnly("HIZ_AI") Then
            If C_AI.AllowDevexpressAI Then
                gridBM.Attach(Of PromptToExpressionBehavior)(gvIZ, Sub(behavior)
                                                                       behavior.Properties.RetryAttemptCount = 3
                                                                       behavior.Properties.Temperature = 1
                                                                   End Sub)
            End If
        End If

        ' This default stands for modeless forms, because Show returns immediately.
        RunMDI = False
        If IsModal() Then
            Me.MinimizeBox = False
            ' ShowDialog blocks, so the DROP statements run only after the user closes the form.
            ShowDialog()
            C_Data.ExecuteSQL("DROP TABLE #IZ_ID")
            If TypIZ = "KVIZ" And UpdFieldValue <> 0 Then
                C_Data.ExecuteSQL("DROP TABLE #Incoterm")
            End If
            RunMDI = IIf(pAddCaption = "", bolChange, bolRun)
        Else
            Show()
        End If
    End Function

    ''' <summary>
    ''' Only KIZ changes the caption. It replaces the whole text, including anything appended
    ''' earlier, with localized string 225 plus the user and time of the latest KLR change visible
    ''' under the ACL.
    ''' </summary>
    Private Sub RefreshFormCaption()
        Dim caption As String = Me.Text
        ' KIZ special caption
        If TypIZ = "KIZ" Then
            caption = ColString.Item("225")
            ' Drops the first five characters of the ACL filter string before placing it after
            ' WHERE.
            Dim dt = C_Data.Table("select top 1 USERS.KURZ USERNAME, KLR.DATUM_ANDERUNG from KLR inner join USERS on USERS.ID = KLR.ID_USERS_ANDERUNG  where " + Mid(C_Selection.ACL("KLR", C_SharedData.ID_ACL), 6) + " order by KLR.DATUM_ANDERUNG DESC")
            If dt.Rows.Count > 0 Then
                caption = caption + "    " & ColString("2513") & ": " & dt.Rows(0).Item("USERNAME").ToString & " " & If(dt.Rows(0).Item("USERNAME").ToString <> "", "(" + c_format.to_string(dt.Rows(0).Item("DATUM_ANDERUNG"), "dd.MM.yyyy HH:mm") + ")", "")
            End If
            dt = Nothing
        End If
        Me.Text = caption
    End Sub

    ''' <summary>
    ''' Reads UpdFieldValue and TypIZ, so it must run after the RECHANDR_HDS remap. RunMDI calls it
    ''' both before and after the dialog to pair the temp table creation and drop.
    ''' </summary>
    Private Function IsModal() As Boolean

        IsModal = UpdFieldValue <> 0 OrElse
                  TypIZ = "ANDERUNG_HDS" OrElse
                  TypIZ = "ABRECHNUNG" OrElse
                  TypIZ = "ANDERUNG_STEH" OrElse
                  TypIZ = "ANDERUNG2_STEH"

    End Function

End Class
