' Shows a modal dialog where the user picks the columns of a module configuration, each labelled
' with its long name in the current language from a per-language customization table. Run builds
' the field list through F_FieldsRun, which first creates any missing customization rows. It hands
' that list and the current selection to the embedded column-select control, then shows the
' dialog. On OK it returns the new selection through the ByRef list and writes edited labels back.
' colString is loaded at the start of Run and later read by the change-mode handler, so Run must
' execute before that button can work.
Imports System.Windows.Forms
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports GalleZa
Imports MidetorLocCore
Imports MidetorNGgen
Imports JaldeRio


Public Class F_ColumnSelect
    ''' <summary>
    ''' Localized strings keyed "263", "870", "871" and "872"; Nothing until Run loads them.
    ''' </summary>
    Dim colString As Collection

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Passes an empty caption and empty additional info, so the localized form title stays in
    ''' place.
    ''' </summary>
    Public Overloads Function Run(ByVal pTypIZ As String, ByRef pArrListIdByRef As ArrayList, ByRef pCbByRef As ModuleConfig) As Boolean
        Run = Run(pTypIZ, pArrListIdByRef, pCbByRef, "", "")
    End Function

    ''' <summary>
    ''' Returns True only when the dialog closes with OK; only then is pArrListIdByRef replaced and
    ''' are label edits saved.
    ''' </summary>
    Public Overloads Function Run(ByVal pTypIZ As String, ByRef pArrListIdByRef As ArrayList, ByRef pCbByRef As ModuleConfig, ByVal pCaption As String, ByVal pAdditionInfo As String) As Boolean
        Dim bRet As Boolean
        Dim i As Integer
        colString = C_Loc.LoadColString(0, "263,870,871,872", "")

        ' Ausnahme für DEV:
        UcColumnSelect1.ShowAnderButton = (C_Data.Table("SELECT ID FROM USERS WHERE SPALTEN_BESCHREIBUNG = 1 AND ID = " & C_SharedData.ID_User).Rows.Count = 1)
        ' The change button is usable only when exactly one USERS row matches the current user
        ' with SPALTEN_BESCHREIBUNG = 1, the same test used for ShowAnderButton.
        bbiAndern.Enabled = (C_Data.Table("SELECT ID FROM USERS WHERE SPALTEN_BESCHREIBUNG = 1 AND ID = " & C_SharedData.ID_User).Rows.Count = 1)
        UcColumnSelect1.ShowGroupSuffix = True
        UcColumnSelect1.ErrMsgKeineSplaten = C_Loc.MeldungText("FE-GL-86")
        ' The field list is built, and missing customization rows are inserted, before the
        ' control's Run receives the current selection.
        UcColumnSelect1.Column1 = F_FieldsRun(pTypIZ, pCbByRef)

        UcColumnSelect1.AditionalInfo = pAdditionInfo
        UcColumnSelect1.Run(pArrListIdByRef, pCbByRef)
        C_Loc.LoadFormStrings(Me, True)
        Dim oFormAction As New C_FormAction(Me)
        oFormAction.InitCustomActionMenu()
        C_Position.LoadFormDX(Me)

        ' Applied after LoadFormStrings so a supplied caption overrides the localized title.
        If pCaption <> "" Then Text = pCaption


        UcColumnSelect1.tlFields.Columns(0).Caption = CStr(colString("263"))
        ' The second column's caption is set only when the tree actually has a second column.
        If UcColumnSelect1.tlFields.Columns.Count > 1 Then
            UcColumnSelect1.tlFields.Columns(1).Caption = CStr(colString("870"))
        End If
        UcColumnSelect1.gcFeldInfo.Text = CStr(colString("870"))

        bRet = False

        If ShowDialog() = DialogResult.OK Then
            pArrListIdByRef = UcColumnSelect1.OK()

            Dim sGenTyp As String = WfpNGgen.C_Gen.TypGen(pTypIZ)

            ' Each entry holds the field id at index 0 and the new label at index 1; quotes are
            ' doubled and only the current language column is updated.
            With UcColumnSelect1.Ander
                For i = 0 To UcColumnSelect1.Ander.Count - 1
                    C_Data.ExecuteSQL("UPDATE " & C_Loc.StringTable & "_FELDS_CUST" &
                                      "  SET LANG_" & C_Loc.Language & " = '" & .Item(i)(1).ToString.Replace("'", "''") & "'" &
                                      " WHERE ID_FELD= " & .Item(i)(0) &
                                      " AND GEN_TYP = '" & sGenTyp & "'")
                Next i
            End With
            bRet = True
        Else
            bRet = False
        End If

        Run = bRet

    End Function

    ''' <summary>
    ''' Returns Object() pairs {field id, long label} for the configuration's nonzero column ids,
    ''' keyed by the same GEN_TYP value that Run uses when saving.
    ''' </summary>
    Private Function F_FieldsRun(ByVal pTypIZ As String, ByRef pCbByRef As ModuleConfig) As ArrayList

        Dim sGenTyp As String = WfpNGgen.C_Gen.TypGen(pTypIZ)
        Dim dtTable As DataTable
        Dim arrFelds As ArrayList

        dtTable = C_Data.Table("SELECT ID,ID_FELD,LANG_" & C_Loc.Language & " LANG FROM " & C_Loc.StringTable & "_FELDS_CUST WHERE GEN_TYP = '" & sGenTyp & "'")
        Dim listRow = New List(Of MyList)()
        listRow = (From r In dtTable
                   Select New MyList(r.Field(Of String)("LANG"), r.Field(Of Integer)("ID_FELD"), CStr(r.Field(Of Integer)("ID")))).ToList()

        'Add missing columns:
        Dim listSpalten As New List(Of ModuleConfigColumn)
        For i As Integer = 0 To pCbByRef.Columns.Count - 1
            ' Columns whose ColumnID is 0 are never offered in the dialog.
            If Not pCbByRef.Columns(i).ColumnID = 0 Then
                listSpalten.Add(pCbByRef.Columns(i))
            End If
        Next

        ' A Group Join with DefaultIfEmpty acts as a left outer join that keeps only the ids
        ' without a row in listRow; for example, config ids 5, 7, 9 against rows 5, 9 gives 7.
        Dim innerJoinQueryClv = From colGen In listSpalten
                                Group Join colTable In listRow On colGen.ColumnID Equals colTable.ID Into cls = Group
                                From cls_1 In cls.DefaultIfEmpty()
                                Where cls_1 Is Nothing
                                Select colGen.ColumnID


        Dim lst_nReturnList As List(Of Integer) = innerJoinQueryClv.ToList()

        ''fehlende Spalten anlegen:
        If lst_nReturnList.Count > 0 Then
            ' Large lists are inserted in batches of 500, each flushed at 500 entries or at the
            ' last id; for example, 1200 ids give 500, 500 and 200.
            If lst_nReturnList.Count >= 1000 Then
                Dim sAddFeldCust As New List(Of String)()

                For i As Integer = 0 To lst_nReturnList.Count - 1
                    sAddFeldCust.Add("('" & sGenTyp & "', " & lst_nReturnList.Item(i).ToString & ")")
                    If sAddFeldCust.Count = 500 Or i = lst_nReturnList.Count - 1 Then
                        C_Data.ExecuteSQL("INSERT INTO " & C_Loc.StringTable & "_FELDS_CUST (GEN_TYP,ID_FELD) VALUES " & Join(sAddFeldCust.ToArray, " , "))
                        sAddFeldCust = New List(Of String)
                    End If
                Next
            Else
                Dim sValues = (From Integer1 In lst_nReturnList Select "('" & sGenTyp & "', " & Integer1.ToString & ")").ToList
                C_Data.ExecuteSQL("INSERT INTO " & C_Loc.StringTable & "_FELDS_CUST (GEN_TYP,ID_FELD) VALUES " & Join(sValues.ToArray, " , "))
            End If
            'Nachdem alle Felder richtig angelegt sind, die Liste neu Laden:
            listRow = New List(Of MyList)()
            ' Reloaded so the rows inserted above are included in the lookup below.
            listRow = (From r In C_Data.Table("SELECT ID,ID_FELD,LANG_" & C_Loc.Language & " LANG FROM " & C_Loc.StringTable & "_FELDS_CUST WHERE GEN_TYP = '" & sGenTyp & "'")
                       Select New MyList(r.Field(Of String)("LANG"), r.Field(Of Integer)("ID_FELD"), CStr(r.Field(Of Integer)("ID")))).ToList()

        End If

        Dim lstSichtBar As New List(Of String)
        Dim rf As MyList
        For i As Integer = 0 To listSpalten.Count - 1
            ' Columns that still have no row are skipped.
            rf = (From colTbl In listRow Select colTbl).Where(Function(x) x.ID = listSpalten(i).ColumnID).FirstOrDefault()
            If rf IsNot Nothing Then
                ' Each visible column becomes one literal SELECT row; for example, id 7 with
                ' caption O'Neil gives SELECT 7 AS ID,'O''Neil' AS SHORT.
                lstSichtBar.Add("SELECT " & CStr(rf.ID) & " AS ID,'" & Replace(listSpalten(i).Caption, "'", "''") & "' AS SHORT")
            End If

        Next
        'Spalten Überschrift (Langbezeichnung) holen:
        arrFelds = New ArrayList
        ' The UNION ALL rows form a derived table joined to the customization table to fetch each
        ' field's current-language label.
        dtTable = C_Data.Table("SELECT A.ID,A.SHORT,S.LANG_" & C_Loc.Language & " FROM (" & Join(lstSichtBar.ToArray, " UNION ALL ") & ") A" &
                               " INNER JOIN " & C_Loc.StringTable & "_FELDS_CUST S ON S.ID_FELD = A.ID" &
                               " WHERE S.GEN_TYP = '" & sGenTyp & "'")
        For i As Integer = 0 To dtTable.Rows.Count - 1
            arrFelds.Add(New Object() {dtTable.Rows(i).Item(0), dtTable.Rows(i).Item(2).ToString})
        Next i
        dtTable = Nothing

        Return arrFelds


    End Function


    ''' <summary>
    ''' Closing is refused while Save is disabled (change mode); otherwise the form position is
    ''' stored.
    ''' </summary>
    Private Sub F_ColumnSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            C_Position.SaveFormDX(Me)
        Else
            e.Cancel = True
        End If
    End Sub


    Private Sub bbiOK_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Toggles Save and Cancel. An empty result re-enables both and keeps the caption; "SAVE" shows
    ''' string 872, and any other result shows string 871.
    ''' </summary>
    Private Sub bbiAndern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAndern.ItemClick
        bbiSpeichern.Enabled = Not bbiSpeichern.Enabled
        bbiAbbrechen.Enabled = Not bbiAbbrechen.Enabled

        Select Case UcColumnSelect1.AnderungField()
            Case ""
                bbiSpeichern.Enabled = True
                bbiAbbrechen.Enabled = True
                Exit Sub
            Case "SAVE"
                bbiAndern.Caption = CStr(colString("872"))
            Case Else
                bbiAndern.Caption = CStr(colString("871"))
        End Select
    End Sub


End Class
