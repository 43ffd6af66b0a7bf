' LockFields sets each registered field of the form to locked or editable, and can clear the
' editable ones. Each entry of arlFields is an array: element 0 is the control or item, and
' element 3 is a key looked up in arlUnlockFileds. An entry is locked unless its key is in that
' list. During the same pass, the method keeps clones of locked MyList entries and blanks
' dependent gvDef_Stamm cells for cleared MyList entries. Afterwards it aligns paired controls and
' brings up the tab that holds the first editable control. FindParentTab climbs the parent chain
' to one of four named tab pages.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraRichEdit.Layout

Imports Newtonsoft.Json

Imports System.ComponentModel
Imports System.Runtime.InteropServices.JavaScript.JSType

Imports CalbeTra
Imports ObraBex

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Lock/Unlock Fields"
    'Lock-Unlock Field
    Private Sub LockFields(bolClear As Boolean)
        ' The list is emptied on every call, so it only holds entries that were locked in this
        ' pass.
        listLockHabRechData.Clear()
        ' This stays Nothing until an unlocked control resolves to a named tab. Once it is set,
        ' later controls no longer change it.
        Dim xtraCheckTabPage As DevExpress.XtraTab.XtraTabPage = Nothing
        For i = 0 To arlFields.Count - 1

            'unlock allowed fields
            Dim bolLock As Boolean
            ' bolLock is True when the key is absent from arlUnlockFileds. For example, if the key
            ' is found at index 2, IndexOf returns 2, so bolLock is False and the field becomes
            ' editable.
            bolLock = arlUnlockFileds.IndexOf(arlFields(i)(3)) = -1
            ' The runtime full type name must match exactly, so a derived control type falls
            ' through to Case Else.
            Select Case arlFields(i)(0).GetType.FullName
                Case "ObraBex.ucText"
                    Dim t As ObraBex.ucText = arlFields(i)(0)
                    t.ValueLock = bolLock
                    ' A value is cleared only when bolClear is set and the field is unlocked.
                    ' Locked fields keep their content.
                    If bolClear And bolLock = False Then t.Value = ""
                    If bolLock = False Then
                        If IsNothing(xtraCheckTabPage) AndAlso (IsNothing(t.Parent) = False) Then
                            xtraCheckTabPage = FindParentTab(t.Parent)
                        End If
                    End If
                Case "ObraBex.ucNumber"
                    Dim n As ObraBex.ucNumber = arlFields(i)(0)
                    n.ValueLock = bolLock
                    If bolClear And bolLock = False Then n.Value = ""
                    If bolLock = False Then
                        If IsNothing(xtraCheckTabPage) AndAlso (IsNothing(n.Parent) = False) Then
                            xtraCheckTabPage = FindParentTab(n.Parent)
                        End If
                    End If

                Case "ObraBex.ucRTF"
                    Dim t As ObraBex.ucRTF = arlFields(i)(0)
                    t.ValueLock = bolLock
                    If bolClear And bolLock = False Then t.Value = ""
                    If bolLock = False Then
                        If IsNothing(xtraCheckTabPage) AndAlso (IsNothing(t.Parent) = False) Then
                            xtraCheckTabPage = FindParentTab(t.Parent)
                        End If
                    End If

                Case "ObraBex.ucHelp"
                    Dim t As ObraBex.ucHelp = arlFields(i)(0)
                    t.ValueLock = bolLock
                    If bolClear And bolLock = False Then t.Value = ""
                    If bolLock = False Then
                        If IsNothing(xtraCheckTabPage) AndAlso (IsNothing(t.Parent) = False) Then
                            xtraCheckTabPage = FindParentTab(t.Parent)
                        End If
                    End If

                Case "ObraBex.ucDate"
                    Dim t As ObraBex.ucDate = arlFields(i)(0)
                    t.ValueLock = bolLock
                    If bolClear And bolLock = False Then t.Value = ""
                    If bolLock = False Then
                        If IsNothing(xtraCheckTabPage) AndAlso (IsNothing(t.Parent) = False) Then
                            xtraCheckTabPage = FindParentTab(t.Parent)
                        End If
                    End If


                Case "DevExpress.XtraBars.BarCheckItem"
                    Dim bc As BarCheckItem = arlFields(i)(0)
                    bc.Enabled = Not (bolLock)
                    ' The caption decides which header flag mirrors the item's enabled state. The
                    ' completed item is matched by Name instead.
                    If bc.Caption = "Gesperrt" Then
                        BolGesperrtKopfEnabled = Not (bolLock)
                    ElseIf bc.Caption = "Freigaben" Then
                        BolFreigabenKopfEnabled = Not (bolLock)
                    ElseIf bc.Name = bciAbgeschlossen.Name Then
                        BolAbgeschlossenEnabled = Not (bolLock)
                    End If
                    If bolClear And bolLock = False Then bc.Checked = False

                Case "ObraBex.ucCheckbox"
                    Dim t As ObraBex.ucCheckbox = arlFields(i)(0)
                    t.ValueLock = bolLock
                    If bolClear And bolLock = False Then t.ValueChecked = False
                    If bolLock = False Then
                        If IsNothing(xtraCheckTabPage) AndAlso (IsNothing(t.Parent) = False) Then
                            xtraCheckTabPage = FindParentTab(t.Parent)
                        End If
                    End If

                Case "DevExpress.XtraEditors.ToggleSwitch"
                    Dim t As DevExpress.XtraEditors.ToggleSwitch = arlFields(i)(0)
                    t.Properties.ReadOnly = bolLock
                    If bolClear And bolLock = False Then t.IsOn = False
                    If bolLock = False Then
                        If IsNothing(xtraCheckTabPage) AndAlso (IsNothing(t.Parent) = False) Then
                            xtraCheckTabPage = FindParentTab(t.Parent)
                        End If
                    End If
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    Dim ci As DevExpress.XtraEditors.Controls.CheckedListBoxItem = arlFields(i)(0)
                    ci.Enabled = Not (bolLock)
                    If bolClear And bolLock = False Then ci.CheckState = CheckState.Unchecked

                Case "System.Data.DataRow"
                    Dim dr As DataRow = arlFields(i)(0)
                    ' The lock state is written into the row's VALUE_LOCK column rather than onto
                    ' a control.
                    dr.SetField("VALUE_LOCK", bolLock)
                    If bolClear And bolLock = False Then dr.SetField("ID_T_HABART", DBNull.Value)

                Case "CalbeTra.MyList"
                    Dim ml As CalbeTra.MyList = arlFields(i)(0)
                    If bolLock = True Then
                        ' A clone of the locked entry is stored, not the entry itself.
                        listLockHabRechData.Add(ml.Clone)
                    End If
                    If bolClear And bolLock = False Then
                        Dim row_handle As Integer
                        ' row_handle starts at 0, so the search looks for display text equal to
                        ' ml.ID in T_KAT_ADRESS_ID from the first row onward.
                        row_handle = gvDef_Stamm.LocateByDisplayText(row_handle, gvDef_Stamm.Columns("T_KAT_ADRESS_ID"), ml.ID)
                        ' When no row matches, the handle is Integer.MinValue. The entry is then
                        ' skipped and no cells are touched.
                        If row_handle = Integer.MinValue Then
                            Continue For
                        End If
                        'Wenn Freigabe entfernt wird, dann auch die Eigenschaften löschen, so daß kein Leistungsnachweis erstellt werden kann
                        Select Case ml.Tag
                            Case "ID_ADR"
                                gvDef_Stamm.SetRowCellValue(row_handle, "ADR_ID", DBNull.Value)
                                gvDef_Stamm.SetRowCellValue(row_handle, "ADR_NUMMER", DBNull.Value)
                                gvDef_Stamm.SetRowCellValue(row_handle, "KURZBEZEICHNUNG", DBNull.Value)
                            Case "PREIS_EINH"
                                gvDef_Stamm.SetRowCellValue(row_handle, "PREIS_EINH", DBNull.Value)
                            Case "ID_T_ME"
                                gvDef_Stamm.SetRowCellValue(row_handle, "T_ME_ID", DBNull.Value)
                            Case "ID_VERTRAG_KOPF"
                                gvDef_Stamm.SetRowCellValue(row_handle, "VERTRAG_KOPF_ID", DBNull.Value)
                                gvDef_Stamm.SetRowCellValue(row_handle, "VERTRAG_KOPF_NUMMER", DBNull.Value)
                            Case "ID_T_MWST"
                                gvDef_Stamm.SetRowCellValue(row_handle, "T_MWST_ID", DBNull.Value)
                        End Select
                    End If

                Case Else
                    ' For an unexpected type, a modal message is shown and the loop moves on to
                    ' the next entry.
                    MsgBox("ERROR LockFields", MsgBoxStyle.ApplicationModal)
            End Select

        Next
        ' Longitude stays locked only if both coordinates were locked. For example, Lat True and
        ' Long False gives True And False = False.
        uctGeoPositionLong.ValueLock = uctGeoPositionLat.ValueLock And uctGeoPositionLong.ValueLock
        ' Latitude copies the combined result, so the two coordinates always end with the same
        ' lock state.
        uctGeoPositionLat.ValueLock = uctGeoPositionLong.ValueLock
        ' Water content takes its lock state from the dry value, whatever the loop set for it.
        ucnWasserGehalt.ValueLock = ucnTrocken.ValueLock

        ' If either the bark toggle or the bark value is editable, both are made editable and the
        ' toggle is reset to off.
        If Not tsRindeProzent.ReadOnly Or Not ucnRindeWert.ValueLock Then
            tsRindeProzent.ReadOnly = False
            ucnRindeWert.ValueLock = False
            tsRindeProzent.IsOn = False
        End If

        ' Each unit combo follows the lock of its number field. It runs on every call, even when
        ' bolClear is False.
        cbeRindeWert.ReadOnly = ucnRindeWert.ValueLock
        ' A locked combo loses its selection (-1). An editable one selects its first item (0).
        cbeRindeWert.SelectedIndex = IIf(cbeRindeWert.ReadOnly, -1, 0)
        cbeLaenge.ReadOnly = ucnLaenge.ValueLock
        cbeLaenge.SelectedIndex = IIf(cbeLaenge.ReadOnly, -1, 0)
        cbeDM.ReadOnly = ucnDm.ValueLock
        cbeDM.SelectedIndex = IIf(cbeDM.ReadOnly, -1, 0)

        ' The tab is switched only when the loop found an editable control inside one of the named
        ' pages.
        If xtraCheckTabPage IsNot Nothing Then
            xtcHAB.SelectedTabPage = xtraCheckTabPage
        End If

    End Sub

    ''' <summary>
    ''' obj is untyped, so name and parent are resolved late-bound at run time. The function
    ''' recurses one parent at a time.
    ''' </summary>
    Private Function FindParentTab(obj) As DevExpress.XtraTab.XtraTabPage
        If obj Is Nothing Then Return Nothing
        ' Only the short type name is compared. A tab page whose name is not one of the four is
        ' passed over, and the search continues upward.
        If obj.GetType.Name = "XtraTabPage" Then
            If obj.name = "xtpKopfdaten" OrElse obj.name = "xtpLosdaten" OrElse obj.name = "xtpPolterdaten" OrElse obj.name = "xtpHabdaten" Then Return obj
        End If
        ' Reaching the top of the chain without a named page returns Nothing, which leaves the
        ' caller's tab selection unchanged.
        If obj.parent Is Nothing Then Return Nothing
        Return FindParentTab(obj.parent)
    End Function

#End Region

End Class
