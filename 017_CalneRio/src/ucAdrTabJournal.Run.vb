' Drives the journal tab of an address: Run prepares localization, the custom action menu,
' reports, data and grid layout, then optionally opens an entry for editing according to
' frmParameter.ActionName. The constructor must store frmParameter first, because Run, IsReadOnly
' and EnableButtons all read it. EnableButtons switches the whole tab between browse mode (True)
' and edit mode (False). IsEditMode reads the save button state that EnableButtons sets. Closing
' works through alOpenFile, which Run creates, and writes changed journal documents back to the
' database before the grid layout is stored.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports System.Net.Mail
Imports LanreTo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
Imports Microsoft.Data.SqlClient

Partial Public Class ucAdrTabJournal
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Public WithEvents uctBetreff As ObraBex.ucText

    ''' <summary>
    ''' Stays 0 until the host assigns IdAdr; the SQL in Closing and the ribbon action both use this
    ''' value.
    ''' </summary>
    Private _Id_Adr As Integer = 0
    ''' <summary>
    ''' Seeded from the rights node in the constructor; IsReadOnly combines it with the main form's
    ''' flag.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    Private _AdrTab As String = ""
    Private _IsChanged As Boolean = False

    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    Public Sub Run() Implements IAdrTabControls.Run
        C_Loc.LoadFormStrings(Me, "ucAdrTabJournal", True)
        Dim FormActions = New C_FormAction(Me, "F_Adresse")
        FormActions.InitCustomActionMenu()
        ' The lambda reads IdAdr each time the action runs, so it gets the current address rather
        ' than the value at setup time.
        FormActions.CustomRibbonAction("ADR_TAB_JOURNAL", Function() CStr(IdAdr))
        AddHandler FormActions.ActionAfterAddonExecuted, AddressOf RefreshAfterAddon
        ColString = C_Loc.LoadColString(2, "60,61,62,63,426, 427", "")
        ' Created fresh on every Run; Closing indexes into it without a null check, so Run must
        ' come before Closing.
        alOpenFile = New ArrayList()

        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        C_Adr.InitReportList(IdAdr, Me.rcAdr, Me.pmReport, Me.bbiR_ADR02, Me.bbiR_ADR01)
        ValueData()
        RefreshData(frmParameter.ID_Item)
        ' Starts in browse mode, so save and cancel are disabled and the date editors are
        ' read-only until an edit begins.
        EnableButtons(True)
        C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcJournal})
        ' Runs after the stored layout is loaded, so the row with ID_Item is focused within the
        ' restored sort and grouping.
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvJournal)
        Select Case frmParameter.ActionName
            Case "NEW"
                ActionEdit(True)
            ' The phone category is filled only if ActionEdit returns True; the first category
            ' with IST_TELEFON = 1 is used, and if there is none the category stays empty while
            ' the subject still gets focus.
            Case "Ja_receiveCall", "NEW_CALL"
                If ActionEdit(True) Then
                    Dim dtTel As DataTable = C_Data.Table("SELECT TOP 1 ID,KURZ,LANG FROM T_KAT_JOURNAL WHERE IST_TELEFON = 1")
                    If dtTel.Rows.Count > 0 Then
                        uchKatJournal.ValueID = dtTel.Rows(0)("ID").ToString
                        uchKatJournal.Value = dtTel.Rows(0)("KURZ").ToString
                        uchKatJournal.ValueLong = dtTel.Rows(0)("LANG").ToString
                    End If
                    dtTel = Nothing

                    uctBetreff.Focus()
                End If
        End Select
    End Sub

    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        Me.InitializeComponent()
        Me.frmParameter = pfrmParameter
        Me._IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_JOURNAL")
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(value As Integer)
            _Id_Adr = value
        End Set
    End Property

    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            Dim LD_Item As Integer
            With gvJournal
                If .FocusedRowHandle >= 0 Then
                    ' Prefixing "0" turns an empty ID into "0", which then converts implicitly to
                    ' 0; for example, ID 42 gives "042" and then 42.
                    LD_Item = "0" & .GetDataRow(.FocusedRowHandle).Item("ID").ToString
                Else
                    LD_Item = 0
                End If
            End With

            Return LD_Item
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' Or evaluates both sides; the tab is read-only if either the main form or the rights
            ' node says so, and the setter cannot override the main form's flag.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' EnableButtons sets this button to Not pValue, so edit mode here means the last call
            ' was EnableButtons(False).
            Return bbiSpeichern.Enabled
        End Get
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

    ''' <summary>
    ''' pValue True is browse mode and False is edit mode; EnableButtons(False), for example,
    ''' enables save, save-close, cancel and the reminder, disables new, edit and delete, and makes
    ''' the date editors writable.
    ''' </summary>
    Public Sub EnableButtons(ByVal pValue As Boolean) Implements IAdrTabControls.EnableButtons
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcJournals)

        bbiNeu.Enabled = pValue
        bbiBearbeiten.Enabled = pValue

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = pValue
        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue
        bbiAnruf.Enabled = pValue
        bbiEmailImport.Enabled = pValue
        bbiErinnTermin.Enabled = Not pValue
        ' The document buttons follow the edit button, that is pValue, and also require the tab
        ' not to be read-only.
        bbiDocNeu.Enabled = bbiBearbeiten.Enabled AndAlso Not IsReadOnly
        bbiDocOpen.Enabled = bbiBearbeiten.Enabled AndAlso Not IsReadOnly
        bbiDocLoschen.Enabled = bbiBearbeiten.Enabled AndAlso Not IsReadOnly

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue

        With deFrom
            ' Buttons(0) is touched only when at least one button is visible.
            If .Properties.Buttons.VisibleCount > 0 Then .Properties.Buttons(0).Enabled = Not pValue
            .Properties.ReadOnly = pValue
        End With

        With deTo
            If .Properties.Buttons.VisibleCount > 0 Then .Properties.Buttons(0).Enabled = Not pValue
            .Properties.ReadOnly = pValue
        End With

        teTimeFrom.Enabled = Not pValue
        teTimeTo.Enabled = Not pValue

        deTimeRemember.Enabled = Not pValue
        teTimeRemember.Enabled = Not pValue

        ' The call button is always hidden while handling an incoming call; otherwise it depends
        ' on the TAPI license.
        If frmParameter.ActionName = "Ja_receiveCall" Then
            bbiAnruf.Visibility = BarItemVisibility.Never
        Else
            If C_SharedData.Lizenz("TAPI") Then
                bbiAnruf.Visibility = BarItemVisibility.Always
            Else
                bbiAnruf.Visibility = BarItemVisibility.Never
            End If
        End If

        ' The special-actions group is shown only while the alert, call or reminder item is set to
        ' Always.
        rpgSpecialAktionen.Visible = (bbiAlert.Visibility = BarItemVisibility.Always) Or (bbiAnruf.Visibility = BarItemVisibility.Always) Or (bbiErinnTermin.Visibility = BarItemVisibility.Always)
        bbiClose.Enabled = pValue
        If pValue Then gvJournal.Focus()
        C_Menu.SetRibbonObjectVisibility(Me.rcAdr)
        ' Lets the host react to the mode switch with the current address id.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    ''' <summary>
    ''' Returns False to stop closing; in that case no document has been written back yet.
    ''' </summary>
    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' Runs backwards because Remove shifts later entries down; entries whose file no longer
        ' exists are dropped, and any file still in use aborts the close.
        For i = alOpenFile.Count - 1 To 0 Step -1
            If File.Exists(alOpenFile(i)(0)) Then
                If C_File.IsFileInUse(alOpenFile(i)(0)) Then
                    C_MssgBox.Meldung("FE-AD-30", ucMssgBoxTyp.Critical, "", "")
                    Return False
                End If
            Else
                alOpenFile.Remove(alOpenFile(i))
            End If
        Next

        Dim LD_StreamRead As FileStream
        Dim LD_FileInfo As FileInfo
        For i = alOpenFile.Count - 1 To 0 Step -1
            LD_FileInfo = New FileInfo(alOpenFile(i)(0))
            ' Entry indexes are 0 path, 1 recorded write time as text, 2 document row id, 3 kind;
            ' only ADR_JOURNAL_DOCUMENT entries whose seconds-precision write time differs are
            ' saved, so a file rewritten within the same second compares equal and is skipped.
            If File.Exists(alOpenFile(i)(0)) AndAlso c_format.to_string(LD_FileInfo.LastWriteTime, "dd.MM.yyyy HH:mm:ss") <> alOpenFile(i)(1) AndAlso alOpenFile(i)(3) = "ADR_JOURNAL_DOCUMENT" Then
                LD_StreamRead = New FileStream(alOpenFile(i)(0), FileMode.Open, FileAccess.Read)
                ' A VB array bound is the last index, so Length - 1 gives exactly Length bytes for
                ' ReadExactly to fill.
                Dim LD_ArrByte(CInt(LD_StreamRead.Length) - 1) As Byte
                LD_StreamRead.ReadExactly(LD_ArrByte, 0, CInt(LD_StreamRead.Length))
                LD_StreamRead.Close()
                Dim LD_ParId As New SqlParameter("ID", SqlDbType.Int)
                ' An empty id becomes "0" and then 0, so the update matches no row.
                LD_ParId.Value = CInt("0" & alOpenFile(i)(2))
                C_Data.ExecuteSQL("UPDATE  ADR_JOURNAL_DOKUMENTE SET  ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " ," &
                                " DATUM_ANDERUNG = GETDATE() , DOKUMENT = @DOKUMENT " &
                                " WHERE ID = @ID", New SqlParameter() {C_Data.ParBindVarBinary("DOKUMENT", LD_ArrByte), LD_ParId})

                ' Marks the parent address as having changed sub-data after each document
                ' write-back.
                C_Data.ExecuteSQL(" UPDATE ADR SET  DATUM_ANDERUNG_SUBDATA  = GETDATE()  WHERE ID = " & IdAdr)
            End If
        Next
        ' Pairs with LoadUctDX in Run, so the grid layout is kept for the next open.
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcJournal})
        Return True
    End Function

    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub RefreshAfterAddon(ByVal AddonID As Integer)
        ' IdItem keeps the currently focused entry id, which is 0 when no row is focused.
        RefreshData(IdItem)
    End Sub
End Class
