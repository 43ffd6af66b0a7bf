' A user control that shows and saves the free fields of one address as a tab of the address form:
' five dates, five check boxes, ten numbers, ten texts, five pickers over T_RELTABLE, and upload
' and download FTP settings. The host sets IdAdr and calls Run, which loads the row and locks the
' group box through EnableButtons. ActionEdit unlocks it, and ActionSave or ActionEditCancel lock
' it again and reload. RefreshData and ActionSave must cover the same columns. The pickers'
' queries depend on IdAclOrg, which Run sets before any refresh.
Imports LanviVo.C_Layout
Imports DorlaVex.C_Data
Imports JalviVia.C_Layout
Imports WfpLocCore
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanreTo
Imports WfpNGgen
Imports LanviVo.C_Comm
Imports WfpLocCore.C_Loc

Public Class ucAdr3
    Implements IAdrTabControls

    ''' <summary>
    ''' Key of the address whose free fields are shown; 0 means no stored address yet, and Run,
    ''' ActionEdit and ActionSave all branch on that.
    ''' </summary>
    Dim _Id_Adr As Int32 = 0
    ''' <summary>
    ''' Only this tab's own read-only state; the IsReadOnly property also adds the main form's flag.
    ''' </summary>
    Dim _IsReadOnly As Boolean = False
    Dim _AdrTab As String = ""
    ''' <summary>
    ''' Set by ActionSave after the write and never reset here, so after one save it stays True for
    ''' the life of the control.
    ''' </summary>
    Dim _IsChanged As Boolean = False
    ''' <summary>
    ''' Filled in Run from the address and put into every picker query; before Run it stays 0.
    ''' </summary>
    Dim IdAclOrg As Int32 = 0

    ''' <summary>
    ''' Host settings read here: IsReadOnlyMain, AdrKatTyp, ID_Item and ActionName.
    ''' </summary>
    Private frmParameter As C_AdrFormParameter
    Private itemAdrKategorie As C_AdrItemKategorie

#Region "Event for public response"
    Public Event OnButtonCancelEditClick() Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick() Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick(pID As Integer) Implements IAdrTabControls.OnButtonSaveClick
    Public Event OnCustomAction As DataAction Implements IAdrTabControls.OnCustomAction
#End Region

#Region "Constructor"
    ''' <summary>
    ''' InitializeComponent has to run first, because the picker and field controls used everywhere
    ''' else are created there.
    ''' </summary>
    Public Sub New(pfrmParameter As C_AdrFormParameter)
        InitializeComponent()
        frmParameter = pfrmParameter
        ' The tab starts read-only when the rights node ADR_TAB_ADRESSE3 is read-only for the
        ' user.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE3")
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Hidden keeps the Windows Forms designer from writing this runtime value into
    ''' InitializeComponent.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Int32 Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(value As Int32)
            _Id_Adr = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The main form's flag and the tab flag are combined with Or, so setting IsReadOnly to
            ' False can't override a read-only main form.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' This tab keeps no edit-mode state of its own and always reports False.
            Return False
        End Get
    End Property

    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            ' This tab has no item of its own below the address, so the item key is the address
            ' key.
            Return _Id_Adr
        End Get
    End Property

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Order matters: IdAclOrg is read before RefreshData and before any picker list can be built,
    ''' and EnableButtons runs last so the loaded fields end up locked for a stored address.
    ''' </summary>
    Public Sub Run() Implements IAdrTabControls.Run
        LoadFormStrings(Me, "ucAdr3")

        Dim c As New C_FormAction(Me)
        c.InitCustomActionMenu()
        ' The lambda reads IdAdr when the ribbon action fires, not now, so a key assigned later by
        ' ActionSave is still passed on.
        c.CustomRibbonAction("ADR", Function() CStr(IdAdr))

        IdAclOrg = C_Adr.getAclOrg_ID(IdAdr)
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        ValueData()

        ' RefreshData ignores its argument and always reads by IdAdr, so ID_Item only fills the
        ' interface signature.
        RefreshData(frmParameter.ID_Item)
        ' IdAdr <> 0 passes True for a stored address, which EnableButtons turns into False for
        ' the group box. For a new one (0) it passes False and the group box gets True.
        EnableButtons(IdAdr <> 0)
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        Return True
    End Function

    Public Sub EnableButtons(Value As Boolean) Implements IAdrTabControls.EnableButtons
        ' The value is inverted: callers pass True after save or cancel and False on entering
        ' edit, so the group box always receives the opposite.
        EnabledGroupBoxDX(Not Value, gcAdresse3)
    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData

    End Sub

    ''' <summary>
    ''' Reads row 0 of wfp_ADR_SEL for IdAdr and copies every free column into its control. Most
    ''' values go through ToString, so a NULL column shows as an empty field.
    ''' </summary>
    Public Sub RefreshData(IdItem As Integer) Implements IAdrTabControls.RefreshData

        Dim d = {ParBindInt32("ID_ADR", IdAdr)}
        Dim r = Table("wfp_ADR_SEL", d).Rows(0)

        ucdFreiDatum1.Value = r("FREIDATUM1")
        ucdFreiDatum2.Value = r("FREIDATUM2")
        ucdFreiDatum3.Value = r("FREIDATUM3")
        ucdFreiDatum4.Value = r("FREIDATUM4")
        ucdFreiDatum5.Value = r("FREIDATUM5")

        ' A NULL column gives "" from ToString, and AndAlso then skips the Boolean conversion. So
        ' NULL gives False, 1 gives True and 0 gives False.
        uccFreiAuswahl1.ValueChecked = (r("FREIBIT1").ToString() <> "" AndAlso r("FREIBIT1"))
        uccFreiAuswahl2.ValueChecked = (r("FREIBIT2").ToString() <> "" AndAlso r("FREIBIT2"))
        uccFreiAuswahl3.ValueChecked = (r("FREIBIT3").ToString() <> "" AndAlso r("FREIBIT3"))
        uccFreiAuswahl4.ValueChecked = (r("FREIBIT4").ToString() <> "" AndAlso r("FREIBIT4"))
        uccFreiAuswahl5.ValueChecked = (r("FREIBIT5").ToString() <> "" AndAlso r("FREIBIT5"))

        ucnFreiNum1.Value = r("FREINUM1").ToString()
        ucnFreiNum2.Value = r("FREINUM2").ToString()
        ucnFreiNum3.Value = r("FREINUM3").ToString()
        ucnFreiNum4.Value = r("FREINUM4").ToString()
        ucnFreiNum5.Value = r("FREINUM5").ToString()
        ucnFreiNum6.Value = r("FREINUM6").ToString()
        ucnFreiNum7.Value = r("FREINUM7").ToString()
        ucnFreiNum8.Value = r("FREINUM8").ToString()
        ucnFreiNum9.Value = r("FREINUM9").ToString()
        ucnFreiNum10.Value = r("FREINUM10").ToString()

        uctFreiText1.Value = r("FREITEXT1").ToString()
        uctFreiText2.Value = r("FREITEXT2").ToString()
        uctFreiText3.Value = r("FREITEXT3").ToString()
        uctFreiText4.Value = r("FREITEXT4").ToString()
        uctFreiText5.Value = r("FREITEXT5").ToString()

        ' Each picker gets its key, short text and long text from the same row, so it can show a
        ' selection without running its own query.
        uchRelTable1.ValueID = r("ID_T_RELTABLE1").ToString()
        uchRelTable1.Value = r("T_RELTABLE1_KURZ").ToString()
        uchRelTable1.ValueLong = r("T_RELTABLE1_LANG").ToString()
        uchRelTable2.ValueID = r("ID_T_RELTABLE2").ToString()
        uchRelTable2.Value = r("T_RELTABLE2_KURZ").ToString()
        uchRelTable2.ValueLong = r("T_RELTABLE2_LANG").ToString()
        uchRelTable3.ValueID = r("ID_T_RELTABLE3").ToString()
        uchRelTable3.Value = r("T_RELTABLE3_KURZ").ToString()
        uchRelTable3.ValueLong = r("T_RELTABLE3_LANG").ToString()
        uchRelTable4.ValueID = r("ID_T_RELTABLE4").ToString()
        uchRelTable4.Value = r("T_RELTABLE4_KURZ").ToString()
        uchRelTable4.ValueLong = r("T_RELTABLE4_LANG").ToString()
        uchRelTable5.ValueID = r("ID_T_RELTABLE5").ToString()
        uchRelTable5.Value = r("T_RELTABLE5_KURZ").ToString()
        uchRelTable5.ValueLong = r("T_RELTABLE5_LANG").ToString()

        ucrFreiBemerkung1.Value = r("FREITEXT6").ToString()
        ucrFreiBemerkung2.Value = r("FREITEXT7").ToString()
        ucrFreiBemerkung3.Value = r("FREITEXT8").ToString()
        ucrFreiBemerkung4.Value = r("FREITEXT9").ToString()
        ucrFreiBemerkung5.Value = r("FREITEXT10").ToString()

        ' Port and password are loaded as plain strings like the other text fields.
        uctFTPHostUpload.Value = r("JALVEVIA_FTP_HOST_UPLOAD").ToString()
        uctFTPPortUpload.Value = r("JALVEVIA_FTP_PORT_UPLOAD").ToString()
        uctFTPUserNameUpload.Value = r("JALVEVIA_FTP_USERNAME_UPLOAD").ToString()
        uctFTPPasswordUpload.Value = r("JALVEVIA_FTP_PASSWORD_UPLOAD").ToString()
        uctFTPUploadOrdnerUpload.Value = r("JALVEVIA_FTP_ORDNER_UPLOAD").ToString()

        uctFTPHostDownload.Value = r("JALVEVIA_FTP_HOST_DOWNLOAD").ToString()
        uctFTPPortDownload.Value = r("JALVEVIA_FTP_PORT_DOWNLOAD").ToString()
        uctFTPUserNameDownload.Value = r("JALVEVIA_FTP_USERNAME_DOWNLOAD").ToString()
        uctFTPPasswordDownload.Value = r("JALVEVIA_FTP_PASSWORD_DOWNLOAD").ToString()
        uctFTPUploadOrdnerDownload.Value = r("JALVEVIA_FTP_ORDNER_DOWNLOAD").ToString()
    End Sub

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        ' Reports success without touching any data, so a delete on this tab changes nothing here.
        Return True
    End Function

    Public Function ActionSave() As Int32 Implements IAdrTabControls.ActionSave

        ' Return Nothing in an Int32 function yields 0, so the caller gets 0 when validation or
        ' the required-field check fails.
        If Not ValidateChildren() Then Return Nothing
        If Not RequiredCheckDX("", gcAdresse3) Then Return Nothing

        ' A matching ADR_FREE row is created first if none exists for IdAdr, so that
        ' ExecuteFormatSQL, keyed by ID_ADR, has a row to work on.
        If Table("SELECT ID FROM ADR_FREE WHERE ID_ADR = " & IdAdr).Rows.Count = 0 Then
            Table("wfp_ADR_FREE_INS", {ParBindInt32("ID_ADR", IdAdr)})
        End If

        Dim s = "ADR_FREE"
        Dim k = "ID_ADR"
        Dim v = IdAdr
        ' Pairs of column name and control, read by ExecuteFormatSQL together with table s and key
        ' k = v. Any column added to RefreshData needs a pair here too, or its edits are not
        ' written back.
        Dim vfd = {
             {"FREIDATUM1", ucdFreiDatum1} _
           , {"FREIDATUM2", ucdFreiDatum2} _
           , {"FREIDATUM3", ucdFreiDatum3} _
           , {"FREIDATUM4", ucdFreiDatum4} _
           , {"FREIDATUM5", ucdFreiDatum5} _
           , {"FREITEXT1", uctFreiText1} _
           , {"FREITEXT2", uctFreiText2} _
           , {"FREITEXT3", uctFreiText3} _
           , {"FREITEXT4", uctFreiText4} _
           , {"FREITEXT5", uctFreiText5} _
           , {"ID_T_RELTABLE1", uchRelTable1} _
           , {"ID_T_RELTABLE2", uchRelTable2} _
           , {"ID_T_RELTABLE3", uchRelTable3} _
           , {"ID_T_RELTABLE4 ", uchRelTable4} _
           , {"ID_T_RELTABLE5", uchRelTable5} _
           , {"FREINUM1", ucnFreiNum1} _
           , {"FREINUM2", ucnFreiNum2} _
           , {"FREINUM3", ucnFreiNum3} _
           , {"FREINUM4", ucnFreiNum4} _
           , {"FREINUM5", ucnFreiNum5} _
           , {"FREINUM6", ucnFreiNum6} _
           , {"FREINUM7", ucnFreiNum7} _
           , {"FREINUM8", ucnFreiNum8} _
           , {"FREINUM9", ucnFreiNum9} _
           , {"FREINUM10", ucnFreiNum10} _
           , {"FREIBIT1", uccFreiAuswahl1} _
           , {"FREIBIT2", uccFreiAuswahl2} _
           , {"FREIBIT3", uccFreiAuswahl3} _
           , {"FREIBIT4", uccFreiAuswahl4} _
           , {"FREIBIT5", uccFreiAuswahl5} _
           , {"FREITEXT6", ucrFreiBemerkung1} _
           , {"FREITEXT7", ucrFreiBemerkung2} _
           , {"FREITEXT8", ucrFreiBemerkung3} _
           , {"FREITEXT9", ucrFreiBemerkung4} _
           , {"FREITEXT10", ucrFreiBemerkung5} _
           , {"JALVEVIA_FTP_HOST_UPLOAD", uctFTPHostUpload} _
           , {"JALVEVIA_FTP_PORT_UPLOAD", uctFTPPortUpload} _
           , {"JALVEVIA_FTP_USERNAME_UPLOAD", uctFTPUserNameUpload} _
           , {"JALVEVIA_FTP_PASSWORD_UPLOAD", uctFTPPasswordUpload} _
           , {"JALVEVIA_FTP_ORDNER_UPLOAD", uctFTPUploadOrdnerUpload} _
           , {"JALVEVIA_FTP_HOST_DOWNLOAD", uctFTPHostDownload} _
           , {"JALVEVIA_FTP_PORT_DOWNLOAD", uctFTPPortDownload} _
           , {"JALVEVIA_FTP_USERNAME_DOWNLOAD", uctFTPUserNameDownload} _
           , {"JALVEVIA_FTP_PASSWORD_DOWNLOAD", uctFTPPasswordDownload} _
           , {"JALVEVIA_FTP_ORDNER_DOWNLOAD", uctFTPUploadOrdnerDownload}
        }
        ExecuteFormatSQL(s, k, v, vfd)
        ' IdAdr is copied back from v after the call, so if ExecuteFormatSQL changes v, the new
        ' key is used from here on.
        IdAdr = v
        _IsChanged = True

        ' The write and the IsChanged flag are already done when this custom check runs, so a 0
        ' return here doesn't mean nothing was stored.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then Return Nothing

        EnableButtons(True)
        ' Reload after the save, so the fields show what the database now holds, including texts
        ' for the picker keys.
        RefreshData(IdAdr)

        ' The addon runs only after a save that passed every check, with the "SAVE" action.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", Nothing)
        Return IdAdr

    End Function

    ''' <summary>
    ''' isNew skips the "EDIT" addon, so it only fires when an existing record is opened for
    ''' editing.
    ''' </summary>
    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit

        If Not isNew Then
            C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", Nothing)
        End If

        EnableButtons(False)
        ' Defaults go only into pickers that are still empty when the host's action is "NEW".
        ' Pickers that RefreshData already filled keep their values.
        If frmParameter.ActionName = "NEW" Then
            If uchRelTable1.Value = "" Then uchRelTable1.ValueFillDefault()
            If uchRelTable2.Value = "" Then uchRelTable2.ValueFillDefault()
            If uchRelTable3.Value = "" Then uchRelTable3.ValueFillDefault()
            If uchRelTable4.Value = "" Then uchRelTable4.ValueFillDefault()
            If uchRelTable5.Value = "" Then uchRelTable5.ValueFillDefault()
        End If
        ucdFreiDatum1.Focus()

        ' True only when an address already exists. For a new address (IdAdr = 0) it returns False
        ' even though the fields are now unlocked.
        Return IdAdr <> 0

    End Function

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        ' Reloading from the database throws away any unsaved edits in the controls.
        RefreshData(IdAdr)
    End Sub

#End Region

#Region "DataSource"

    ''' <summary>
    ''' Lists T_RELTABLE entries whose UNZULASSIG is 0 or NULL and whose type is set for MODUL 'ADR'
    ''' at position 1, narrowed by the ACL filter and sorted by LDNR. The organisation is passed as
    ''' "0" &amp; IdAclOrg, so 12 becomes "012" and an unset 0 becomes "00".
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                      " FROM T_RELTABLE" &
                                      " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR' AND POS = 1) " &
                                      C_Selection.ACL("T_RELTABLE", "0" & IdAclOrg) &
                                      " ORDER BY T_RELTABLE.LDNR")
    End Sub
    ''' <summary>
    ''' Same selection as the first picker, but for position 2 in EINST_REL_POS.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                      " FROM T_RELTABLE" &
                                      " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR' AND POS = 2) " &
                                      C_Selection.ACL("T_RELTABLE", "0" & IdAclOrg) &
                                      " ORDER BY T_RELTABLE.LDNR")
    End Sub
    ''' <summary>
    ''' Same selection for position 3.
    ''' </summary>
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                      " FROM T_RELTABLE" &
                                      " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR' AND POS = 3) " &
                                      C_Selection.ACL("T_RELTABLE", "0" & IdAclOrg) &
                                      " ORDER BY T_RELTABLE.LDNR")
    End Sub
    ''' <summary>
    ''' Same selection for position 4.
    ''' </summary>
    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                      " FROM T_RELTABLE" &
                                      " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR' AND POS = 4) " &
                                      C_Selection.ACL("T_RELTABLE", "0" & IdAclOrg) &
                                      " ORDER BY T_RELTABLE.LDNR")
    End Sub
    ''' <summary>
    ''' Position 5. This column list ends at BESCHREIBUNG and has no _STANDART column.
    ''' </summary>
    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG" &
                                      " FROM T_RELTABLE" &
                                      " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR' AND POS = 5) " &
                                      C_Selection.ACL("T_RELTABLE", "0" & IdAclOrg) &
                                      " ORDER BY T_RELTABLE.LDNR")
    End Sub

#End Region

End Class
