' Sets which fields of the HAB form may be edited and which must be filled, and drives the serial
' change through the ribbon buttons. RefreshEingabePlicht first applies the input and required
' flags from EINST_FELD_EING_PLICHT to the matching controls. It then locks the fields in
' gcHABLos, gcLosRel and gcLosFrei according to the standard HAB_LOS model. ShowFieldChooser
' builds its column list from arlFields through Special_ComboTypFill, and on confirmation unlocks
' the chosen fields in arlUnlockFileds through LockFields(False).
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Fieldchooser"
    ''' <summary>
    ''' Runs in two passes, and the second pass can lock controls that the first pass left editable,
    ''' so their order matters.
    ''' </summary>
    Private Sub RefreshEingabePlicht()
        ' Only rows with no ID_T_ERFASSUNGSART are read, so this applies the general HAB settings
        ' rather than any per-type ones.
        Dim dt = C_Data.Table("SELECT FELD,EINGABE,PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL")

        For Each dr In dt.Rows
            If dr("FELD").ToString <> "" Then
                ' Searches all nested containers by control name, and only the first match is
                ' configured.
                Dim arlControls() As Control = Me.Controls.Find(dr("FELD").ToString, True)
                If arlControls.Length <> 0 Then
                    ' The type is matched by its short name, and ValueLock is the negation of
                    ' EINGABE. A checkbox gets no ValueRequired, so PLICHT has no effect on it.
                    If arlControls(0).GetType.Name = NameOf(ucDate) Then
                        DirectCast(arlControls(0), ucDate).ValueLock = Not dr("EINGABE")
                        DirectCast(arlControls(0), ucDate).ValueRequired = dr("PLICHT")
                    ElseIf arlControls(0).GetType.Name = NameOf(ucHelp) Then
                        DirectCast(arlControls(0), ucHelp).ValueLock = Not dr("EINGABE")
                        DirectCast(arlControls(0), ucHelp).ValueRequired = dr("PLICHT")
                    ElseIf arlControls(0).GetType.Name = NameOf(ucNumber) Then
                        DirectCast(arlControls(0), ucNumber).ValueLock = Not dr("EINGABE")
                        DirectCast(arlControls(0), ucNumber).ValueRequired = dr("PLICHT")
                    ElseIf arlControls(0).GetType.Name = NameOf(ucText) Then
                        DirectCast(arlControls(0), ucText).ValueLock = Not dr("EINGABE")
                        DirectCast(arlControls(0), ucText).ValueRequired = dr("PLICHT")
                    ElseIf arlControls(0).GetType.Name = NameOf(ucRTF) Then
                        DirectCast(arlControls(0), ucRTF).ValueLock = Not dr("EINGABE")
                        DirectCast(arlControls(0), ucRTF).ValueRequired = dr("PLICHT")
                    ElseIf arlControls(0).GetType.Name = NameOf(ucCheckbox) Then
                        DirectCast(arlControls(0), ucCheckbox).ValueLock = Not dr("EINGABE")
                    End If
                End If
            End If
        Next

        ' Only the first row is used, even if several models are marked STANDART.
        dt = C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
        If dt.Rows.Count <> 0 Then
            ' The MODEL text is a semicolon list. For example, "ucnMenge;uctArt" yields two
            ' entries.
            Dim strModells() As String = Split(dt.Rows(0)("MODEL").ToString, ";")
            Dim arlAllFields As New ArrayList
            For x As Integer = 0 To Me.gcHABLos.Controls.Count - 1
                arlAllFields.Add(gcHABLos.Controls(x).Name)
            Next
            For x As Integer = 0 To Me.gcLosRel.Controls.Count - 1
                arlAllFields.Add(gcLosRel.Controls(x).Name)
            Next
            For x As Integer = 0 To Me.gcLosFrei.Controls.Count - 1
                arlAllFields.Add(gcLosFrei.Controls(x).Name)
            Next

            For x As Integer = 0 To arlAllFields.Count - 1
                ' The lot number and lot date fields are never locked by this pass.
                If Not (arlAllFields(x) = "uctLosNr" Or arlAllFields(x) = "ucdLos") Then
                    Dim arlControls() As Control = Me.Controls.Find(arlAllFields(x), True)
                    ' If a group field is named after a model entry plus "Los", the lock goes to
                    ' the control named after the entry instead. For example, the field
                    ' "ucnMengeLos" with the entry "ucnMenge" locks "ucnMenge". Any other field
                    ' locks itself.
                    For y As Integer = 0 To UBound(strModells)
                        If arlAllFields(x) = strModells(y) & "Los" Then
                            arlControls = Me.Controls.Find(strModells(y), True)
                        End If
                    Next
                    ' Controls of any other type, or names with no control, are left as they are.
                    If arlControls.Length <> 0 Then
                        If arlControls(0).GetType.Name = NameOf(ucDate) Then
                            DirectCast(arlControls(0), ucDate).ValueLock = True
                        ElseIf arlControls(0).GetType.Name = NameOf(ucHelp) Then
                            DirectCast(arlControls(0), ucHelp).ValueLock = True
                        ElseIf arlControls(0).GetType.Name = NameOf(ucNumber) Then
                            DirectCast(arlControls(0), ucNumber).ValueLock = True
                        ElseIf arlControls(0).GetType.Name = NameOf(ucText) Then
                            DirectCast(arlControls(0), ucText).ValueLock = True
                        ElseIf arlControls(0).GetType.Name = NameOf(ucRTF) Then
                            DirectCast(arlControls(0), ucRTF).ValueLock = True
                        ElseIf arlControls(0).GetType.Name = NameOf(ucCheckbox) Then
                            DirectCast(arlControls(0), ucCheckbox).ValueLock = True
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub bbiAuswahlFields_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahlFields.ItemClick
        ' Auswahl und Sperrefelder für Serienänderung
        ShowFieldChooser()
    End Sub

    Private Sub bbiLoschenAlles_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschenAlles.ItemClick
        ' Alle Sperrungen löschen
        LockFields(True)
    End Sub

    Private Sub bbiAbfrageAnzeigen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick
        ' Abfrageanweisung anzeigen
        Dim arlUpdSQL As ArrayList
        Dim strText As String
        Dim boChanged As Boolean = False
        Dim endOfLoopFlag As Boolean = False
        ' Both flags are passed to GenUpdSQL and then ignored here. Only the returned statements
        ' are shown.
        arlUpdSQL = Me.GenUpdSQL(boChanged, endOfLoopFlag)
        strText = ""
        For x As Integer = 0 To arlUpdSQL.Count - 1
            ' Each statement ends with a newline, and every statement after the first is preceded
            ' by an extra blank line. For example, "A" and "B" give "A", an empty line, "B".
            strText = strText & IIf(strText = "", "", vbNewLine) & arlUpdSQL(x) & vbNewLine
        Next
        If strText = "" Then
            strText = "Keine Felder."
        End If
        C_MssgBox.ucMssgBox(strText, ucMssgBoxTyp.Information, "", "")
    End Sub

    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        ' Serienänderung starten
        Serienanderung(True)
    End Sub

    Private Sub bbiAnderungClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAnderungClose.ItemClick
        ' The form closes only when the serial change reports success.
        If Serienanderung(False) Then bbiClose.PerformClick()
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirmed the selection. Unlocking the fields and enabling
    ''' the buttons happen only in that case.
    ''' </summary>
    Private Function ShowFieldChooser() As Boolean
        Dim boAendern As Boolean = False
        Dim mCfg As ModuleConfig = Special_ComboTypFill()

        Dim myForm As New CalneRio.F_ColumnSelect
        ' arlUnlockFileds is passed in for the column select form to use, and the two message
        ' texts are looked up by their keys.
        If myForm.Run("HAB", arlUnlockFileds, mCfg,
                      C_Loc.MeldungText("IN-HE-10"), C_Loc.MeldungText("IN-AD-05")) Then
            boAendern = True
            LockFields(False)
            EnableButtons(True)
        End If
        ' The dialog is disposed whether or not it was confirmed, and the layout is refreshed in
        ' both cases.
        myForm.Dispose()
        Me.PerformLayoutChanges()
        Return boAendern
    End Function

    ''' <summary>
    ''' Builds one column per arlFields entry. Item 3 is used as the column key and item 1 as the
    ''' group, and the caption source depends on the runtime type of item 0.
    ''' </summary>
    Private Function Special_ComboTypFill() As ModuleConfig
        Dim mCfg As New ModuleConfig With {.ModuleTag = "HAB"}

        For x As Integer = 0 To arlFields.Count - 1
            Select Case CStr(arlFields(x)(0).GetType.FullName)
                Case "ObraBex.ucText", "ObraBex.ucRTF", "ObraBex.ucHelp",
                     "ObraBex.ucDate",
                     "ObraBex.ucCheckbox",
                     "ObraBex.ucNumber"
                    mCfg.AddColumn(New ModuleConfigColumn(arlFields(x)(3), arlFields(x)(0).ValueCaption) With {.Group = arlFields(x)(1)})
                Case "DevExpress.XtraEditors.ToggleSwitch"
                    ' Only the tsRindeProzent switch is offered, with its caption taken from
                    ' lcRindeProzent. Any other toggle switch is skipped without a message.
                    If arlFields(x)(0).name = "tsRindeProzent" Then
                        mCfg.AddColumn(New ModuleConfigColumn(arlFields(x)(3), lcRindeProzent.Text) With {.Group = arlFields(x)(1)})
                    End If
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    mCfg.AddColumn(New ModuleConfigColumn(arlFields(x)(3), DirectCast(arlFields(x)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value.name) With {.Group = arlFields(x)(1)})
                Case "System.Data.DataRow"
                    ' For data rows, the caption comes from the T_KAT_ADRESS_LANG column.
                    mCfg.AddColumn(New ModuleConfigColumn(arlFields(x)(3), DirectCast(arlFields(x)(0), DataRow)("T_KAT_ADRESS_LANG")) With {.Group = arlFields(x)(1)})
                Case "CalbeTra.MyList"
                    mCfg.AddColumn(New ModuleConfigColumn(arlFields(x)(3), DirectCast(arlFields(x)(0), CalbeTra.MyList).Name) With {.Group = arlFields(x)(1)})
                Case "DevExpress.XtraBars.BarCheckItem"
                    mCfg.AddColumn(New ModuleConfigColumn(arlFields(x)(3), arlFields(x)(0).Caption) With {.Group = arlFields(x)(1)})
                Case Else
                    ' An entry of an unknown type only raises a message box and adds no column.
                    ' The loop continues with the next entry.
                    MsgBox("ERROR Special_ComboTypFill")
            End Select
        Next
        Return mCfg
    End Function
#End Region
End Class
