' Works over the shared list arlFields, where each entry is read by position: index 0 holds the
' editor control or data object, index 1 a group and index 3 a key. One routine builds a
' ModuleConfig with one column per entry. The other sets each entry's lock state against the keys
' in arlUnlockFileds and can clear the values of the entries left editable. Both pick their branch
' from the exact runtime type name of index 0. An entry of a derived or unlisted type therefore
' falls to Case Else.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CalbeTra

Partial Public Class F_Steh_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Members"

#End Region 'Members

#Region "Methods"

#Region "VB conversion: Special_ComboTypFill"

    ''' <summary>
    ''' Returns a ModuleConfig tagged "STEH" holding one column per recognised entry, in list order,
    ''' with the entry's key as the column's first argument and its group attached.
    ''' </summary>
    Private Function Special_ComboTypFill() As ModuleConfig
        Dim mc As New ModuleConfig With {.ModuleTag = "STEH"}

        For i As Integer = 0 To arlFields.Count - 1
            ' The caption comes from a different member for each type. The ObraBex controls and
            ' BarCheckItem are read late-bound, and the others are cast first.
            Select Case arlFields(i)(0).GetType.FullName
                Case "ObraBex.ucText", "ObraBex.ucRTF", "ObraBex.ucHelp", "ObraBex.ucDate", "ObraBex.ucCheckbox", "ObraBex.ucNumber"
                    mc.AddColumn(New ModuleConfigColumn(arlFields(i)(3), arlFields(i)(0).ValueCaption) With {.Group = arlFields(i)(1)})
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    mc.AddColumn(New ModuleConfigColumn(arlFields(i)(3), CType(arlFields(i)(0), CheckedListBoxItem).Value.name) With {.Group = arlFields(i)(1)})
                Case "System.Data.DataRow"
                    ' A DataRow entry takes its caption from its T_KAT_ADRESS_LANG column.
                    mc.AddColumn(New ModuleConfigColumn(arlFields(i)(3), CType(arlFields(i)(0), DataRow).Item("T_KAT_ADRESS_LANG")) With {.Group = arlFields(i)(1)})
                Case "CalbeTra.MyList"
                    mc.AddColumn(New ModuleConfigColumn(arlFields(i)(3), CType(arlFields(i)(0), MyList).Name) With {.Group = arlFields(i)(1)})
                Case "DevExpress.XtraBars.BarCheckItem"
                    mc.AddColumn(New ModuleConfigColumn(arlFields(i)(3), arlFields(i)(0).Caption) With {.Group = arlFields(i)(1)})
                Case Else
                    ' An unrecognised type shows a message box and adds no column; the loop then
                    ' carries on with the next entry.
                    MsgBox("ERROR Special_ComboTypFill")
            End Select
        Next

        Return mc
    End Function
#End Region 'VB conversion: Special_ComboTypFill

#Region "VB conversion: LockFields"

    ''' <summary>
    ''' With pClear False, only lock states change and values stay. With pClear True, every editable
    ''' entry is also reset. For example, if an entry's key is found in arlUnlockFileds, IndexOf
    ''' returns 0 or more, so bolValueLock is False. The field becomes editable, and with pClear its
    ''' value is emptied. Locked entries keep their values.
    ''' </summary>
    Private Sub LockFields(ByVal pClear As Boolean)
        Dim bolValueLock As Boolean

        For i As Integer = 0 To arlFields.Count - 1

            'Only change if field is not already unlocked
            bolValueLock = (arlUnlockFileds.IndexOf(arlFields(i)(3)) = -1)

            ' Each type exposes locking differently: ValueLock, Enabled, ReadOnly or a VALUE_LOCK
            ' column.
            Select Case arlFields(i)(0).GetType.FullName
                Case "ObraBex.ucText"
                    With CType(arlFields(i)(0), ObraBex.ucText)
                        .ValueLock = bolValueLock
                        If pClear AndAlso Not bolValueLock Then .Value = ""
                    End With
                Case "ObraBex.ucNumber"
                    With CType(arlFields(i)(0), ObraBex.ucNumber)
                        .ValueLock = bolValueLock
                        If pClear AndAlso Not bolValueLock Then .Value = ""
                    End With
                Case "ObraBex.ucRTF"
                    With CType(arlFields(i)(0), ObraBex.ucRTF)
                        .ValueLock = bolValueLock
                        If pClear AndAlso Not bolValueLock Then .Value = ""
                    End With
                Case "ObraBex.ucHelp"
                    With CType(arlFields(i)(0), ObraBex.ucHelp)
                        .ValueLock = bolValueLock
                        If pClear AndAlso Not bolValueLock Then .Value = ""
                    End With
                Case "ObraBex.ucDate"
                    With CType(arlFields(i)(0), ObraBex.ucDate)
                        .ValueLock = bolValueLock
                        If pClear AndAlso Not bolValueLock Then .Value = ""
                    End With
                Case "DevExpress.XtraBars.BarCheckItem"
                    With CType(arlFields(i)(0), BarCheckItem)
                        ' Enabled is the inverse of the lock flag, so a locked BarCheckItem is
                        ' disabled rather than flagged.
                        .Enabled = Not bolValueLock
                        If pClear AndAlso Not bolValueLock Then .Checked = False
                    End With
                Case "ObraBex.ucCheckbox"
                    With CType(arlFields(i)(0), ObraBex.ucCheckbox)
                        .ValueLock = bolValueLock
                        If pClear AndAlso Not bolValueLock Then .ValueChecked = False
                    End With
                Case "DevExpress.XtraEditors.ToggleSwitch"
                    With CType(arlFields(i)(0), ToggleSwitch)
                        .Properties.ReadOnly = bolValueLock
                        If pClear AndAlso Not bolValueLock Then .IsOn = False
                    End With
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    With CType(arlFields(i)(0), CheckedListBoxItem)
                        .Enabled = Not bolValueLock
                        If pClear AndAlso Not bolValueLock Then .CheckState = CheckState.Unchecked
                    End With
                Case "System.Data.DataRow"
                    With CType(arlFields(i)(0), DataRow)
                        ' A DataRow is locked by writing into its own VALUE_LOCK column. Clearing
                        ' sets ID_T_HABART to DBNull rather than an empty string.
                        .SetField("VALUE_LOCK", bolValueLock)
                        If pClear AndAlso Not bolValueLock Then .SetField("ID_T_HABART", DBNull.Value)
                    End With
                Case "CalbeTra.MyList"
                    With CType(arlFields(i)(0), MyList)
                    End With
                Case Else
                    MsgBox("ERROR LockFields")
            End Select
        Next

    End Sub
#End Region 'VB conversion: LockFields

#End Region 'Methods

End Class
