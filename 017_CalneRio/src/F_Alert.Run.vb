' Opens a modal dialog for editing one alert attached to a record: the controls are filled from
' the ALERT table, or with defaults for a new alert, and editing is limited by the current user's
' rights. RunInForm resolves which alert of a record to open (none, the single one, or one picked
' from a list) and hands it to Run. Run stores the table, key, node tag and alert id in form
' fields, which RefreshAlertGrid then reads to fill the alert grid. After the dialog closes, Run
' returns the result and hands the possibly changed id back through its ByRef argument. Icon codes
' 1, 2 and 3 are shared between the checkboxes set in Run and the grid's image combo.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports WfpLocCore
Imports DorlaVex
Imports WfpNGgen
Imports WfpNGLCore
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DorlaVex.C_Data
Imports JalviVia.C_Layout
Imports WfpLocCore.C_Loc

Partial Public Class F_Alert
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns True only if bolRun is True when the dialog closes; an alert id of 0 means a new
    ''' alert is created.
    ''' </summary>
    Public Overloads Function Run(ByVal pNodetag As String, ByVal pTable As String, ByRef pIdAlertByRef As Integer, ByVal pIdKopf As String, pCaption As String) As Boolean
        Run = False

        strTable = pTable
        IdAlert = pIdAlertByRef
        IdKopf = pIdKopf
        strNodeTag = pNodetag

        ' The title is the localized string 4140 followed by the caller's caption.
        Text = colString("4140") & ": " & pCaption

        ' ** Strings einlesen
        LoadFormStrings(Me, True)

        Dim FormAktion As New C_FormAction(Me)
        FormAktion.InitCustomActionMenu()

        ' New alerts default to module click, info icon and user scope, with empty text and
        ' validity dates.
        If IdAlert = 0 Then
            ' ** Neue Zeile
            uccModulklick.ValueChecked = True
            uccInfo.ValueChecked = True
            uccBenutzer.ValueChecked = True

            ucrText.Value = ""
            ucdDatumVon.Value = ""
            ucdDatumBis.Value = ""

        Else
            ' ** Vorhandene Zeile
            Dim ORSVorhanden As DataTable = Table("SELECT ALERT.ICON,ALERT.TEXT,ALERT.IST_FOCUS,ALERT.IST_GLOBAL,ALERT.ID_ACL,ACL.KURZ ACLKURZ, ALERT.DATUM_GUELTIG_VON , ALERT.DATUM_GUELTIG_BIS  FROM ALERT LEFT JOIN ACL ON ACL.ID = ALERT.ID_ACL WHERE ALERT.ID = " & IdAlert)

            ' Only one of the focus click and module click options is checked, depending on
            ' IST_FOCUS.
            If ORSVorhanden.Rows(0)("IST_FOCUS") Then
                uccFokusklick.ValueChecked = True
            Else
                uccModulklick.ValueChecked = True
            End If
            ' Icon code 1 checks the error option, 2 the security option and 3 the info option;
            ' any other code leaves all three unchanged.
            uccFehler.ValueChecked = ORSVorhanden.Rows(0)("ICON").ToString() = "1"
            uccSicher.ValueChecked = ORSVorhanden.Rows(0)("ICON").ToString() = "2"
            uccInfo.ValueChecked = ORSVorhanden.Rows(0)("ICON").ToString() = "3"

            ' An ACL link takes precedence over IST_GLOBAL. The ACL id is kept in the Tag, and its
            ' short name is shown.
            If ORSVorhanden.Rows(0)("ID_ACL").ToString() <> "" Then
                uccACL.ValueChecked = True
                uctACL.Value = ORSVorhanden.Rows(0)("ACLKURZ").ToString()
                uctACL.Tag = ORSVorhanden.Rows(0)("ID_ACL").ToString()
            ElseIf ORSVorhanden.Rows(0)("IST_GLOBAL") Then
                uccGlobal.ValueChecked = True
            Else
                uccBenutzer.ValueChecked = True
            End If

            ucdDatumVon.Value = ORSVorhanden.Rows(0)("DATUM_GUELTIG_VON")
            ucdDatumBis.Value = ORSVorhanden.Rows(0)("DATUM_GUELTIG_BIS")

            ucrText.Value = ORSVorhanden.Rows(0)("TEXT").ToString()
            ORSVorhanden = Nothing
        End If

        ' Deleting is only possible for an alert that already exists.
        bbiLoschen.Enabled = (Not IdAlert = 0)

        ' Rights are read for the substitute user when ID_USER_VERTRETER is set, otherwise for
        ' ID_User; missing flags count as 0.
        Dim orsUser As DataTable = Table("SELECT  ISNULL(USERS.GLOBAL_MODEL,0) As GLOBAL_MODEL, ISNULL(USERS.SUBLEVELS_MODELL,0) As SUBLEVELS_MODELL FROM USERS WHERE USERS.ID = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER))
        ' A global alert is locked when the user lacks global rights, and an ACL alert is locked
        ' when the user lacks sublevel rights. In both cases the actions and the main group box
        ' are disabled.
        If uccGlobal.ValueChecked = True AndAlso Not orsUser.Rows(0)("GLOBAL_MODEL") Then
            rpgAktionen.Enabled = False
            EnabledGroupBoxDX(False, grcoMain)
        ElseIf uccACL.ValueChecked = True AndAlso Not orsUser.Rows(0)("SUBLEVELS_MODELL") Then
            rpgAktionen.Enabled = False
            EnabledGroupBoxDX(False, grcoMain)
        Else
            rpgAktionen.Enabled = True
            EnabledGroupBoxDX(True, grcoMain)
            ' When editing is allowed, the global and ACL scope options stay selectable only if
            ' the user has the matching right.
            uccGlobal.Enabled = orsUser.Rows(0)("GLOBAL_MODEL")
            uccACL.Enabled = orsUser.Rows(0)("SUBLEVELS_MODELL")
            uccBenutzer.Enabled = True
        End If
        orsUser = Nothing


        RefreshAlertGrid()

        C_Position.LoadFormDX(Me)

        ' bolRun is reset before the modal call, so closing the dialog without setting it yields
        ' False.
        bolRun = False

        ShowDialog()

        Run = bolRun
        ' Hands the possibly new alert id back to the caller.
        pIdAlertByRef = IdAlert

    End Function

    ''' <summary>
    ''' Does nothing when pIdKopf converts to 0.
    ''' </summary>
    Public Sub RunInForm(ByVal pTable As String, ByVal pIdKopf As String)
        If pIdKopf <> 0 Then

            strTable = pTable
            Dim IdKopf As Integer = pIdKopf
            Dim pId_Alert As Integer

            ' Captions are embedded as SQL literals with single quotes doubled. For the USERS
            ' table the key column is ALERT.ID_USERS_LV; for any other table it is ALERT.ID_ plus
            ' the table name.
            Dim strSql As String = "SELECT ALERT.ID, CASE WHEN ALERT.IST_GLOBAL = 1 THEN '" & Replace(colString("4145"), "'", "''") & "' ELSE '" & Replace(colString("4144"), "'", "''") & "' END KURZ" &
                                   " FROM ALERT" &
                                   " WHERE ALERT.ID_" & strTable & IIf(strTable = "USERS", "_LV", "") & " = " & IdKopf
            Dim ors As DataTable = Table(strSql)

            ' No alert opens the dialog for a new alert, one alert opens it directly, and several
            ' alerts show a pick list built from the same query.
            If ors.Rows.Count = 0 Then
                pId_Alert = 0

            ElseIf ors.Rows.Count = 1 Then
                pId_Alert = ors.Rows(0)("ID")

            Else
                Dim strId As String = ""
                ' If the pick list returns False, the dialog is not shown at all.
                If C_Position.GridHelp(Me, colString("4140"), strId, strSql) = False Then GoTo next_

                pId_Alert = strId

            End If

            ors = Nothing

            ' The empty node tag is passed on to RefreshAlertGrid through strNodeTag.
            Run("", strTable, pId_Alert, IdKopf, colString("4140"))

        End If
next_:
    End Sub

    Private Sub RefreshAlertGrid()
        ' ** Gridinhalt löschen
        gcData.DataSource = Nothing

        Dim strWhere As String = ""
        Dim strFrom As String = ""
        Dim strTable_LV As String = ""

        ' The grid is only filled when a WHERE clause comes back and GetSQL returns a non-empty
        ' statement; otherwise it stays empty.
        C_Selection.MainFromWhere(strNodeTag, strFrom, strWhere, ID_ACL)

        If strWhere <> "" Then
            ' Item2 of the table info supplies the table name used in the SQL.
            strTable_LV = C_Alert.getTableInfo(strNodeTag).Item2

            ' ** Datentabelle erstellen
            Dim strSQL As String = C_Alert.GetSQL(strTable, strTable_LV, strFrom, strWhere)

            If strSQL <> "" Then
                ' ** Grid befüllen
                Dim DT As DataTable = Table(strSQL)
                gcData.DataSource = DT
                gvData.OptionsSelection.MultiSelect = True

                ' ** Spalten formatieren
                With gvData
                    Dim i As Integer
                    Dim strField As String
                    For i = 0 To .Columns.Count - 1
                        strField = .Columns(i).FieldName
                        Select Case strField
                            Case "ICON"
                                .Columns(i).Caption = "Typ"
                                ' ICON codes are shown as images through the combo built by
                                ' getImageComboBox.
                                .Columns(i).ColumnEdit = getImageComboBox()
                                .Columns(i).VisibleIndex = 0
                            Case "TEXT"
                                .Columns(i).Caption = ucrText.ValueCaption
                                .Columns(i).VisibleIndex = 1
                            Case "NUMMER"
                                .Columns(i).Caption = Me.Text
                            Case "IST_FOCUS"
                                .Columns(i).Caption = uccFokusklick.ValueCaption
                            Case "IST_GLOBAL"
                                .Columns(i).Caption = uccGlobal.ValueCaption
                            ' Columns not listed here are hidden and also left out of the
                            ' customization form, so users cannot show them again.
                            Case Else
                                .Columns(i).Visible = False
                                .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                        End Select
                    Next
                End With
                gvData.ClearGrouping()
                gcData.ForceInitialize()
                gvData.OptionsSelection.EnableAppearanceFocusedCell = False

            End If
        End If

    End Sub

    Public Function getImageComboBox() As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        ' Builds a new editor on each call. Image indexes are 0 for info, 1 for error and 2 for
        ' security.
        Dim computerPicImageComboBox As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox

        Dim imageCollection As New ImageCollection()
        imageCollection.AddImage(peInfo.EditValue, "INFO")
        imageCollection.AddImage(peFehler.EditValue, "FEHLER")
        imageCollection.AddImage(peSicher.EditValue, "SICHER")

        ' Stored value 3 maps to image 0, value 1 to image 1 and value 2 to image 2, matching the
        ' icon codes read in Run.
        Dim itemInfo As New DevExpress.XtraEditors.Controls.ImageComboBoxItem(uccInfo.ValueCaption, 3, 0)
        Dim itemFehler As New DevExpress.XtraEditors.Controls.ImageComboBoxItem(uccFehler.ValueCaption, 1, 1)
        Dim itemSicher As New DevExpress.XtraEditors.Controls.ImageComboBoxItem(uccSicher.ValueCaption, 2, 2)
        computerPicImageComboBox.Items.Add(itemInfo)
        computerPicImageComboBox.Items.Add(itemFehler)
        computerPicImageComboBox.Items.Add(itemSicher)
        computerPicImageComboBox.SmallImages = imageCollection

        Return computerPicImageComboBox
    End Function

End Class
