' Decides which buttons in the ribbon group rpgSpecialAktionen are shown and enabled for the
' selected tree node and the read-only flag. It works in four phases: it hides and re-enables
' every bbi/bsi/bci item linked in the group, turns items back on per node key, scans the group to
' see whether anything ended up visible, and adds the bbiMessage and bbiAufgabe buttons when app
' settings allow. Some branches also read C_SharedData.Lizenz, C_Optionen and C_AppSettings, or
' query T_KAT_ADRESS through C_Data, before showing an item. C_Menu.RemoveCustomGroups(rcMain)
' runs at the end on every path.
#Region "Imports"
Imports DevExpress.XtraBars.Ribbon
Imports WfpAI
Imports CalneRio
Imports LanreTo
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports DevExpress.XtraBars

#End Region
Partial Public Class F_Main_Ribb
    Inherits RibbonForm


#Region "Menue Rpg Special Aktionen EnableAktionen"
    ''' <summary>
    ''' Returns True when at least one item in rpgSpecialAktionen ends up with Visibility Always.
    ''' For most items, pReadOnly becomes Enabled = Not pReadOnly. pTvSelectedNode is passed ByVal,
    ''' so the prefix normalising below stays local. The Case Else branch reads tlSelNodeKey()
    ''' instead of the parameter.
    ''' </summary>
    Private Function EnableSpezialAktionen(ByVal pTvSelectedNode As String, ByVal pReadOnly As Boolean) As Boolean
        Dim result As Boolean = False

        ' Resets the group so that items shown for the previously selected node do not stay
        ' visible. Enabled is set back to True so that the cases below only need to disable items.
        ' Only items whose name starts with "bbi", "bsi" or "bci" are reset. The prefix must match
        ' the item's real type, or CType throws InvalidCastException.
        For z = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            If Strings.Left(rpgSpecialAktionen.ItemLinks(z).Item.Name, 3) = "bbi" Then
                CType(rpgSpecialAktionen.ItemLinks(z).Item, BarButtonItem).Visibility = BarItemVisibility.Never
                CType(rpgSpecialAktionen.ItemLinks(z).Item, BarButtonItem).Enabled = True
            ElseIf Strings.Left(rpgSpecialAktionen.ItemLinks(z).Item.Name, 3) = "bsi" Then
                CType(rpgSpecialAktionen.ItemLinks(z).Item, BarSubItem).Visibility = BarItemVisibility.Never
                CType(rpgSpecialAktionen.ItemLinks(z).Item, BarSubItem).Enabled = True
            ElseIf Strings.Left(rpgSpecialAktionen.ItemLinks(z).Item.Name, 3) = "bci" Then
                CType(rpgSpecialAktionen.ItemLinks(z).Item, BarCheckItem).Visibility = BarItemVisibility.Never
                CType(rpgSpecialAktionen.ItemLinks(z).Item, BarCheckItem).Enabled = True
            End If
        Next

        ' Any key with the "ADR_" prefix gets the address actions here and is then renamed to
        ' "ADR". No Case matches "ADR", so it falls into Case Else, which tests tlSelNodeKey()
        ' rather than the renamed value.
        If Strings.Left(pTvSelectedNode, 4) = "ADR_" Then
            ' In read-only mode, bbiAdrJournal and bbiSelSerienAnder keep the Never visibility
            ' from the reset.
            If Not pReadOnly Then
                bbiAdrJournal.Visibility = BarItemVisibility.Always
                bbiSelSerienAnder.Visibility = BarItemVisibility.Always
                bbiAdrJournal.Enabled = True
            End If
            bbiAnruf.Visibility = BarItemVisibility.Always
            ' A Lizenz("TAPI") value of zero leaves bbiAnruf visible but disabled. Any non-zero
            ' value enables it.
            If C_SharedData.Lizenz("TAPI") = 0 Then
                bbiAnruf.Enabled = False
            Else
                bbiAnruf.Enabled = True
            End If
            bbiExportAdrKaufer.Visibility = BarItemVisibility.Always
            bbiExportAdrVerkaufer.Visibility = BarItemVisibility.Always
            bbiExportAdrUnternehmer.Visibility = BarItemVisibility.Always
            bbiExportAdrRucker.Visibility = BarItemVisibility.Always
            ' bbiLogistikUsersUnlock appears only for a non-zero "LOGISTIK" value. It stays
            ' enabled from the reset, whatever pReadOnly is.
            If C_SharedData.Lizenz("LOGISTIK") <> 0 Then
                bbiLogistikUsersUnlock.Visibility = BarItemVisibility.Always
            End If
            pTvSelectedNode = "ADR"
        ElseIf Strings.Left(pTvSelectedNode, 12) = "HOLZVERTRAGE" Then
            pTvSelectedNode = "HOLZVERTRAGE"
        End If
        '-----------------------------------------------------------

        Select Case pTvSelectedNode
            Case "EUDR"
                ' bsiEudrService is a sub item, so its Enabled state also governs access to its
                ' child links.
                bsiEudrService.Visibility = BarItemVisibility.Always
                bsiEudrService.Enabled = Not pReadOnly
            Case "MITARBEIT_MONATRAP"
                bbiAdr.Visibility = BarItemVisibility.Always
            Case "WALDPFLEGEVERTRAGE"
                bbiIZ_WPV_LNW.Visibility = BarItemVisibility.Always
                bbiIZ_WPV_Plan.Visibility = BarItemVisibility.Always
                bbiCopy.Visibility = BarItemVisibility.Always
            Case "CIM"
                bbiCIMAbgleich.Enabled = Not pReadOnly
                bbiCIMAbgleich.Visibility = BarItemVisibility.Always
                bbiCIMAbgleichLfs.Enabled = Not pReadOnly
                bbiCIMAbgleichLfs.Visibility = BarItemVisibility.Always
                bbiCopy.Enabled = Not pReadOnly
                bbiCopy.Visibility = BarItemVisibility.Always

                ' Only an option value of exactly 1 shows the button. Any other value hides and
                ' disables it explicitly.
                If C_Optionen.GetNumber("CIM_FREIGABE_ABGLEICH") = 1 Then
                    bbiFreigabeFurAbgleich.Visibility = BarItemVisibility.Always
                    bbiFreigabeFurAbgleich.Enabled = Not pReadOnly
                Else
                    bbiFreigabeFurAbgleich.Visibility = BarItemVisibility.Never
                    bbiFreigabeFurAbgleich.Enabled = False
                End If
            Case "BER_MEL"
                bbiCopy.Visibility = BarItemVisibility.Always
                bbiCopy.Enabled = Not pReadOnly
                bbiLogistikEmail.Visibility = BarItemVisibility.Always
                bbiLogistikEmail.Enabled = Not pReadOnly
                bbiLogistikFreigaben.Visibility = BarItemVisibility.Always
                bbiLogistikFreigaben.Enabled = Not pReadOnly
                bbiLogistikAcl.Visibility = BarItemVisibility.Always
                bbiLogistikAcl.Enabled = Not pReadOnly
                bbiLogistikAbgeschlossen.Visibility = BarItemVisibility.Always
                bbiLogistikAbgeschlossen.Enabled = Not pReadOnly
                bbiLogistikVorlage.Visibility = BarItemVisibility.Always
                ' bbiLogistikVorlage is enabled even when pReadOnly is True, unlike the other
                ' logistics buttons in this case.
                bbiLogistikVorlage.Enabled = True
                bbiLogistikSerienAnder.Enabled = Not pReadOnly
                bbiLogistikSerienAnder.Visibility = BarItemVisibility.Always
                bbiMap.Visibility = BarItemVisibility.Always
            Case "LIEFERSCHEIN"
                bbiCopy.Visibility = BarItemVisibility.Always
                bbiCopy.Enabled = Not pReadOnly
                bbiLogistikEmail.Visibility = BarItemVisibility.Always
                bbiLogistikEmail.Enabled = Not pReadOnly
                bbiLfsAbgleich.Enabled = Not pReadOnly
                bbiLfsAbgleich.Visibility = BarItemVisibility.Always
                bbiLogistikVorlage.Visibility = BarItemVisibility.Always
                bbiLogistikVorlage.Enabled = True


                'wenn meheren zugeordnet sind -> gruppieren
                bbiLfsGroupAdd.Caption = CType(ColString.Item("2955"), String)
                bbiLfsGroupAdd.Visibility = BarItemVisibility.Always
                bbiLfsGroupAdd.Enabled = Not pReadOnly
                bbiLfsGroupDel.Visibility = BarItemVisibility.Always
                bbiLfsGroupDel.Enabled = Not pReadOnly
                bbiLfsLadungGroupAdd.Visibility = BarItemVisibility.Always
                bbiLfsLadungGroupAdd.Enabled = Not pReadOnly
                bbiLfsLadungGroupDel.Visibility = BarItemVisibility.Always
                bbiLfsLadungGroupDel.Enabled = Not pReadOnly

                If C_Optionen.GetNumber("LIEFERSCHEIN_FREIGABE_ABGLEICH") = 1 Then
                    bbiFreigabeFurAbgleich.Visibility = BarItemVisibility.Always
                    bbiFreigabeFurAbgleich.Enabled = Not pReadOnly
                Else
                    bbiFreigabeFurAbgleich.Visibility = BarItemVisibility.Never
                    bbiFreigabeFurAbgleich.Enabled = False
                End If
                bbiMap.Visibility = BarItemVisibility.Always
            Case "TRANS_AUF"
                bbiCopy.Visibility = BarItemVisibility.Always
                bbiCopy.Enabled = Not pReadOnly
                bbiLfsSubTransport.Visibility = BarItemVisibility.Always
                bbiLfsSubTransport.Enabled = Not pReadOnly
                bbiLogistikVorlage.Visibility = BarItemVisibility.Always
                bbiLogistikVorlage.Enabled = True

                bbiLogistikEmail.Visibility = BarItemVisibility.Always
                bbiLogistikEmail.Enabled = Not pReadOnly
                bsiTAAssistant.Enabled = Not pReadOnly
                bsiTAAssistant.Visibility = BarItemVisibility.Always
                bbiTAAssistantAusRech.Enabled = Not pReadOnly
                bbiTAAssistantAusWB.Enabled = Not pReadOnly
                bbiTAAssistantAusDC.Enabled = Not pReadOnly
                bbiTAAssistantAusBM.Enabled = Not pReadOnly
                ' IIf returns Object, and the assignment converts it back to BarItemVisibility.
                ' The button is visible only when the NG_CLIENT app setting equals that exact
                ' string. Its Enabled state is still set on the next line either way.
                bbiTAAssistantAusWerk.Visibility = IIf(C_AppSettings.GetAppSettings(Of String)("NG_CLIENT") = "CALLANIX", BarItemVisibility.Always, BarItemVisibility.Never)
                bbiTAAssistantAusWerk.Enabled = Not pReadOnly

                bsiTAPlan.Enabled = Not pReadOnly
                bsiTAPlan.Visibility = BarItemVisibility.Always
                bbiTAPlanAusRech.Enabled = Not pReadOnly
                bbiTAPlanAusWB.Enabled = Not pReadOnly

                bbiLogistikSerienAnder.Enabled = Not pReadOnly
                bbiLogistikSerienAnder.Visibility = BarItemVisibility.Always
                bbiStornoTRANS_AUF.Visibility = BarItemVisibility.Always

                ' Loads localized strings 2262 and 2416 in one call. The captions built below look
                ' them up by these keys, so both keys must be in the list.
                Dim csStrings2 As Collection = C_Loc.LoadColString(0, "2262,2416", "")

                bbiLfsGroupAdd.Caption = CType(ColString.Item("743"), String)
                bbiLfsGroupAdd.Visibility = BarItemVisibility.Always
                bbiLfsGroupAdd.Enabled = Not pReadOnly
                bbiLfsGroupDel.Visibility = BarItemVisibility.Always
                bbiLfsGroupDel.Enabled = Not pReadOnly

                Dim dt As DataTable
                ' Only the first row's NAME goes into the captions, using BEZEICHNUNG_VERTRAG,
                ' then LANG, then KURZ. With no rows, both buttons stay hidden (the reset does not
                ' reach the sub items, so they are hidden here), even though they were enabled above.
                bbiTAAssistantAusRech.Visibility = BarItemVisibility.Never
                ' These four child items sit under bsiTAAssistant and bsiTAPlan and are hidden
                ' here explicitly before the two queries decide.
                bbiTAPlanAusRech.Visibility = BarItemVisibility.Never
                bbiTAAssistantAusWB.Visibility = BarItemVisibility.Never
                bbiTAPlanAusWB.Visibility = BarItemVisibility.Never
                ' For example, a first row with BEZEICHNUNG_VERTRAG NULL and LANG "A" yields NAME
                ' "A", and the caption becomes string 2262, a space, then "A".
                dt = C_Data.Table("SELECT ID, ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) as NAME  FROM T_KAT_ADRESS WHERE  IST_AUSGANGSRECHNUNG=1")
                If dt.Rows.Count > 0 Then
                    bbiTAAssistantAusRech.Visibility = BarItemVisibility.Always
                    ' The Rech pair is tagged "IST_KUNDE" and the WB pair "IST_WB", so the two
                    ' pairs can be told apart by Tag.
                    bbiTAAssistantAusRech.Tag = "IST_KUNDE"
                    bbiTAAssistantAusRech.Caption = csStrings2.Item("2262") & " " & dt.Rows(0).Item("NAME").ToString
                    bbiTAPlanAusRech.Visibility = BarItemVisibility.Always
                    bbiTAPlanAusRech.Tag = "IST_KUNDE"
                    bbiTAPlanAusRech.Caption = csStrings2.Item("2416") & " " & dt.Rows(0).Item("NAME").ToString
                End If
                ' Drops the reference before dt is reused for the second query.
                dt = Nothing

                ' Same pattern as the query above, but filtered on IST_WALDBESITZER. It drives the
                ' WB pair of buttons, which reuse strings 2262 and 2416 as caption prefixes.
                dt = C_Data.Table("SELECT ID, ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) as NAME  FROM T_KAT_ADRESS WHERE  IST_WALDBESITZER=1")
                If dt.Rows.Count > 0 Then
                    bbiTAAssistantAusWB.Visibility = BarItemVisibility.Always
                    bbiTAAssistantAusWB.Tag = "IST_WB"
                    bbiTAAssistantAusWB.Caption = csStrings2.Item("2262") & " " & dt.Rows(0).Item("NAME").ToString
                    bbiTAPlanAusWB.Visibility = BarItemVisibility.Always
                    bbiTAPlanAusWB.Tag = "IST_WB"
                    bbiTAPlanAusWB.Caption = csStrings2.Item("2416") & " " & dt.Rows(0).Item("NAME").ToString
                End If
                dt = Nothing
                bbiMap.Visibility = BarItemVisibility.Always
            Case "ANLIEFERBESTAETIGUNG"
                bbiCopy.Visibility = BarItemVisibility.Always
                bbiCopy.Enabled = Not pReadOnly
                bbiLogistikFreigaben.Visibility = BarItemVisibility.Always
                bbiLogistikFreigaben.Enabled = Not pReadOnly
                bbiLogistikAcl.Visibility = BarItemVisibility.Always
                bbiLogistikAcl.Enabled = Not pReadOnly
                bbiLogistikEmail.Visibility = BarItemVisibility.Always
                bbiLogistikEmail.Enabled = Not pReadOnly
                bbiLogistikVorlage.Visibility = BarItemVisibility.Always
                bbiLogistikVorlage.Enabled = True
                bbiStornoANLIEFERBESTAETIGUNG.Visibility = BarItemVisibility.Always
                bbiLogistikSerienAnder.Enabled = Not pReadOnly
                bbiLogistikSerienAnder.Visibility = BarItemVisibility.Always
                bbiMap.Visibility = BarItemVisibility.Always
            Case "ANNAHMESCHEIN"
                bbiLogistikVorlage.Visibility = BarItemVisibility.Always
                bbiLogistikVorlage.Enabled = True
                bbiLogistikEmail.Visibility = BarItemVisibility.Always
                bbiLogistikEmail.Enabled = Not pReadOnly
            ' All template nodes share one action, creating a new entry from the template. It is
            ' disabled in read-only mode.
            Case "ANLIEFERBESTAETIGUNG_VORLAGE", "TRANS_AUF_VORLAGE", "LIEFERSCHEIN_VORLAGE", "BER_MEL_VORLAGE",
                 "ANNAHMESCHEIN_VORLAGE"
                bbiLogistikNeuAusVorlage.Visibility = BarItemVisibility.Always
                bbiLogistikNeuAusVorlage.Enabled = Not pReadOnly
            Case "HOLZVERTRAGE"
                bbiCopy.Visibility = BarItemVisibility.Always
            Case "IMPELDAT", "STEHIMPAPR", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP",
                 "IMPORTCIM", "IMPORTVERTRAG"
                bbiEinlesen.Visibility = BarItemVisibility.Always
                bbiEinlesen.Enabled = True
                ' Every import node gets bbiEinlesen. IMPORTFHP also gets bbiOffnen. Every import
                ' node except IMPELDAT and STEHIMPAPR also gets bbiEinlesenAll.
                If pTvSelectedNode = "IMPORTFHP" Then
                    bbiOffnen.Visibility = BarItemVisibility.Always
                    bbiOffnen.Enabled = True
                End If
                If pTvSelectedNode = "IMPORTNGDATEI" Or pTvSelectedNode = "IMPORTFHP" _
                        Or pTvSelectedNode = "IMPORTWFP" Or pTvSelectedNode = "IMPORTCIM" _
                        Or pTvSelectedNode = "IMPORTVERTRAG" Then
                    bbiEinlesenAll.Visibility = BarItemVisibility.Always
                    bbiEinlesenAll.Enabled = True
                End If
            Case "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE", "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES"
                bbiCopy.Visibility = BarItemVisibility.Always
            Case "AUFTRAGE"
                ' In read-only mode, bbiCopy stays hidden rather than disabled.
                bbiCopy.Visibility = IIf(pReadOnly, BarItemVisibility.Never, BarItemVisibility.Always)
            Case "STEH"
                bbiStehverschieben.Visibility = BarItemVisibility.Always
                bbiSerienAnderung.Visibility = BarItemVisibility.Always
                bsiHDSSerienAnder.Visibility = BarItemVisibility.Always
            Case "VERSAND_MAIL_NO", "VERSAND_MAIL_YES", "VERSAND_DRUCK_NO", "VERSAND_DRUCK_YES", "VERSAND_INTERN_NO", "VERSAND_INTERN_YES"
                bbiVersandMailDruck.Visibility = BarItemVisibility.Always
                bbiVersandMailDruck.Enabled = Not pReadOnly
            Case "BM"
                bbiSeriendruck.Visibility = BarItemVisibility.Always
                bbiSeriendruck.Enabled = Not pReadOnly
            ' This empty case leaves every item hidden after the reset. It also keeps these two
            ' keys out of Case Else.
            Case "BELEGE", "PERSRECHTE"
            Case "WARENKATALOG"
                bbiSelSerienAnder.Visibility = IIf(pReadOnly, BarItemVisibility.Never, BarItemVisibility.Always)
                bbiSelSerienAnder.Enabled = Not pReadOnly
            Case Else
                ' Case Else goes by tlSelNodeKey() prefixes. A key that matches none of them
                ' leaves the group fully hidden.
                If tlSelNodeKey().StartsWith("RECHFA_") Then
                    ' Mid from position 8 skips the 7-character "RECHFA_" prefix, so "RECHFA_AB"
                    ' queries TYP = 'AB'. Single quotes in the value are doubled so they stay
                    ' inside the SQL literal.
                    Dim dt = C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE IST_RECHNUNG=1 AND TYP = '" & Replace(Mid(tlSelNodeKey(), 8), "'", "''") & "'")
                    If dt.Rows.Count = 0 Then
                        bbiSerienbeleg.Visibility = BarItemVisibility.Never
                    Else
                        bbiSerienbeleg.Visibility = BarItemVisibility.Always
                    End If
                    dt = Nothing

                    ' Enabled is set whether or not the query found rows, but a button with Never
                    ' visibility is not shown either way.
                    bbiSerienbeleg.Enabled = Not pReadOnly
                    bbiSeriendruck.Visibility = BarItemVisibility.Always
                    bbiSeriendruck.Enabled = Not pReadOnly
                    ' A non-zero STORNO_RECHNUNG option shows both storno buttons together. Zero
                    ' hides both.
                    Dim stornoVisibility As Boolean = C_Optionen.GetNumber("STORNO_RECHNUNG") <> 0
                    bbiStorno.Visibility = If(stornoVisibility, BarItemVisibility.Always, BarItemVisibility.Never)
                    bbiStornoNew.Visibility = If(stornoVisibility, BarItemVisibility.Always, BarItemVisibility.Never)
                    bbiCopy.Visibility = BarItemVisibility.Always
                ElseIf tlSelNodeKey().StartsWith("FREIOBJEKTE_") Then
                    bbiMap.Visibility = BarItemVisibility.Always

                ElseIf tlSelNodeKey() = "HAB" OrElse tlSelNodeKey().StartsWith("HAB_KOMBI_") Then
                    ' bbiHabOld stays hidden here even though its Enabled state is still set.
                    bbiHabOld.Visibility = BarItemVisibility.Never
                    bbiHabOld.Enabled = Not pReadOnly
                    Dim habSerienAndVisibility As Boolean = C_AppSettings.GetAppSettings(Of Boolean)("HAB_SERIENANDERUNG")
                    ' The single HAB_SERIENANDERUNG app setting controls bbiSerienAnderung,
                    ' bbiSelHabSerienAnder and bsiHDSSerienAnder together.
                    bbiSerienAnderung.Visibility = IIf(habSerienAndVisibility, BarItemVisibility.Always, BarItemVisibility.Never)
                    bbiSelHabSerienAnder.Visibility = IIf(habSerienAndVisibility, BarItemVisibility.Always, BarItemVisibility.Never)
                    bbiRechDefault.Visibility = BarItemVisibility.Always
                    bbiRechDefault.Enabled = True
                    bbiCopy.Visibility = BarItemVisibility.Always
                    ' This line overrides the Enabled = True above, so the final state of
                    ' bbiRechDefault is Not pReadOnly.
                    bbiRechDefault.Enabled = Not pReadOnly
                    bsiHDSSerienAnder.Visibility = IIf(habSerienAndVisibility, BarItemVisibility.Always, BarItemVisibility.Never)
                    bbiListeVerschieben.Visibility = BarItemVisibility.Always
                ElseIf tlSelNodeKey().StartsWith("ANGEBOTFA_") Then
                    bbiCopy.Visibility = BarItemVisibility.Always
                End If
        End Select

        ' The second scan stops at the first bbi/bsi/bci item that is visible. Items with other
        ' name prefixes never count toward the result, even if a case above made them visible.
        For z = 0 To rpgSpecialAktionen.ItemLinks.Count - 1

            If Strings.Left(rpgSpecialAktionen.ItemLinks(z).Item.Name, 3) = "bbi" Then
                If CType(rpgSpecialAktionen.ItemLinks(z).Item, BarButtonItem).Visibility = BarItemVisibility.Always Then
                    result = True
                    Exit For
                End If
            ElseIf Strings.Left(rpgSpecialAktionen.ItemLinks(z).Item.Name, 3) = "bsi" Then
                If CType(rpgSpecialAktionen.ItemLinks(z).Item, BarSubItem).Visibility = BarItemVisibility.Always Then
                    result = True
                    Exit For
                End If
            ElseIf Strings.Left(rpgSpecialAktionen.ItemLinks(z).Item.Name, 3) = "bci" Then
                If CType(rpgSpecialAktionen.ItemLinks(z).Item, BarCheckItem).Visibility = BarItemVisibility.Always Then
                    result = True
                    Exit For
                End If
            End If
        Next

        ' bbiMessage and bbiAufgabe are set after the scan, so they never affect the result. They
        ' appear only when some other special action is already visible.
        If result Then
            If C_AppSettings.GetAppSettings(Of Boolean)("MODULE_MESSANGER") = True Then
                bbiMessage.Visibility = BarItemVisibility.Always
            End If
            If C_AppSettings.GetAppSettings(Of Boolean)("MODULE_TASK") = True Then
                bbiAufgabe.Visibility = BarItemVisibility.Always
                ' The check style is set before InitAufgabeButton runs.
                bbiAufgabe.ButtonStyle = BarButtonStyle.Check
                InitAufgabeButton()
            End If
        End If
        ' Runs on every path, whether or not any action became visible.
        C_Menu.RemoveCustomGroups(rcMain)
        Return result
    End Function
#End Region

End Class
