' Locks or unlocks every input control listed in arlFields and can also clear them, and also shows
' the entries returned by GenUpdSQL in a message box. A control stays unlocked only when its key
' appears in arlUnlockFileds. Each control is then handled according to its runtime type. After
' that loop, the certificate group and the contribution group each get two of their fields
' unlocked if any field in that group is still unlocked. The delete-all button runs the same
' routine with clearing switched on.
Imports ObraBex.ucUpdStatus

Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Sperrt oder entsperrt die gesamte Eingabemaske. Je definierter Panel
    ''' wird ein Default-Feld eingetragen, welches entsperrt bleiben soll
    ''' </summary>
    ''' <param name="bolClear">I: Leert die Felder</param>
    Private Sub LockFields(ByVal bolClear As Boolean)
        Dim bolLock As Boolean
        Dim clrPick As DevExpress.XtraEditors.ColorPickEdit

        ' Each arlFields entry is indexed: element 0 holds the control and element 3 holds the key
        ' that is compared against the unlock list.
        For IntI As Integer = 0 To arlFields.Count - 1
            ' The key is locked when IndexOf returns -1, meaning it is not in arlUnlockFileds. For
            ' example, a key that is in the list gives an index of 0 or more, so bolLock is False
            ' and the field stays editable.
            bolLock = (arlUnlockFileds.IndexOf(arlFields(IntI)(3)) = -1)
            '-- "cpeHigh" entspricht nicht einem CustomerBaseField und ist ganz normal zu verarbeiten
            '-- csv muss entsprechend erweitert werden
            If TypeOf arlFields(IntI)(0) Is DevExpress.XtraEditors.ColorPickEdit Then
                ' The DevExpress ColorPickEdit has no ValueLock property, so its Enabled property
                ' is set to the inverse of the lock flag instead.
                clrPick = arlFields(IntI)(0)
                clrPick.Enabled = Not (bolLock)
                If bolClear Then
                    clrPick.EditValue = Nothing     '-- Color.Empty wird als .NET-Color gewertet
                End If
                clrPick = Nothing
            Else
                ' The type is matched by its full name string, so a control subclass with a
                ' different name falls through to Case Else.
                Select Case arlFields(IntI)(0).GetType.FullName
                    Case "ObraBex.ucText"
                        With CType(arlFields(IntI)(0), ObraBex.ucText)
                            .ValueLock = bolLock
                            If bolClear Then
                                .Value = ""
                            End If
                        End With

                    Case "ObraBex.ucNumber"
                        With CType(arlFields(IntI)(0), ObraBex.ucNumber)
                            .ValueLock = bolLock
                            If bolClear Then
                                .Value = ""
                            End If
                        End With

                    Case "ObraBex.ucRTF"
                        With CType(arlFields(IntI)(0), ObraBex.ucRTF)
                            .ValueLock = bolLock
                            If bolClear Then
                                .Value = ""
                            End If
                        End With

                    Case "ObraBex.ucHelp"
                        With CType(arlFields(IntI)(0), ObraBex.ucHelp)
                            .ValueLock = bolLock
                            If bolClear Then
                                .Value = ""
                            End If
                        End With

                    Case "ObraBex.ucDate"
                        With CType(arlFields(IntI)(0), ObraBex.ucDate)
                            .ValueLock = bolLock
                            If bolClear Then
                                .Value = ""
                            End If
                        End With

                    Case "ObraBex.ucCheckbox"
                        With CType(arlFields(IntI)(0), ObraBex.ucCheckbox)
                            .ValueLock = bolLock
                            If bolClear Then
                                .ValueChecked = False
                            End If
                        End With

                    ' Checked list items also lack ValueLock, so they are handled through Enabled
                    ' and CheckState in the same way as the color picker.
                    Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                        With CType(arlFields(IntI)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem)
                            .Enabled = Not (bolLock)
                            If bolClear Then
                                .CheckState = Windows.Forms.CheckState.Unchecked
                            End If
                        End With

                    Case Else
                        ' An unrecognized type only shows a message box. The loop then carries on
                        ' with the remaining fields, and that field's lock state is left
                        ' unchanged.
                        MsgBox("ERROR")

                End Select
            End If
        Next

        '-- F_Adr_VerTransVie kann Zertifikat und Beitrag auf readonly setzen
        If Not (ucdZertDatumBis.ValueLock) Or Not (ucdZertDatumVon.ValueLock) Or Not (uctZertNr.ValueLock) Or Not (uchZertArt.ValueLock) Then
            ' If any certificate field was left unlocked, the type and start date are unlocked
            ' too, whatever their own keys decided.
            uchZertArt.ValueLock = False
            ucdZertDatumVon.ValueLock = False
        End If
        If Not (ucnFixBeitrag.ValueLock) Or Not (ucnFlache.ValueLock) Or Not (ucnWeitere.ValueLock) Or Not (uccAngefangene.ValueLock) Or Not (ucnFlachenBeitrag.ValueLock) Or Not (uchBeitragTyp.ValueLock) Then
            ' The same rule applies to the contribution group: one unlocked member is enough to
            ' unlock the fixed amount and the contribution type.
            ucnFixBeitrag.ValueLock = False
            uchBeitragTyp.ValueLock = False
        End If

        If bolClear Then
            ' Both refresh calls are passed 0, and they run only after a clear, once all fields
            ' have been emptied and their locks set.
            RefreshZert(0)
            RefreshBeitrag(0)
        End If
    End Sub

    Private Sub bbiLoschenAlles_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschenAlles.ItemClick
        LockFields(True)
    End Sub

    Private Sub bbiAbfrageAnzeigen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick
        Dim arlState As ArrayList = GenUpdSQL()
        Dim strState As String = ""

        For IntLoop As Integer = 0 To arlState.Count - 1
            ' Each entry ends with a newline, and every entry after the first is preceded by one
            ' more. For entries "A" and "B", the text becomes "A", newline, blank line, "B",
            ' newline.
            strState = strState & IIf(strState = "", "", vbNewLine) & arlState(IntLoop) & vbNewLine
        Next

        ' An empty list leaves strState empty, so the message shows "Keine Felder." instead of a
        ' blank box.
        If strState = "" Then strState = "Keine Felder."
        LanviVo.C_MssgBox.ucMssgBox(strState, LanviVo.ucMssgBoxTyp.Information, "", "")

    End Sub


End Class
