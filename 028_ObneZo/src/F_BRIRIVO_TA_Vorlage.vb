' Shows a modal dialog for viewing and editing one transport order, identified by an integer ID
' where 0 means a new record. Run stores the ID and read-only flag, initialises two user controls,
' loads their data and puts the ribbon into view mode. ShowDialog then blocks until the form
' closes, and Run returns whether any save succeeded. The ribbon switches between view mode
' (EnableButtons True) and edit mode (False). Saving validates both controls, takes the ID from
' the first control's save, saves the second control under that ID and then updates one column
' directly.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio

Public Class F_BRIRIVO_TA_Vorlage
    Private bolReadonly As Boolean
    ''' <summary>
    ''' Current record ID. It stays 0 until a new record is first saved, and then holds the ID
    ''' returned by SaveData.
    ''' </summary>
    Private ID_TransAuft As Integer
    ''' <summary>
    ''' Set after any successful save and returned by Run, so the caller learns of changes even if
    ''' later edits were cancelled.
    ''' </summary>
    Private bolChange As Boolean
    Private ReadOnly ColString As Collection

    ''' <summary>
    ''' Passed as a delegate to CustomRibbonAction, so each action reads the ID current when it
    ''' runs; the Integer is converted to String on return.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return ID_TransAuft
    End Function

    Public Sub New()
        ColString = C_Loc.LoadColString(1, "344,823,824,951,1419,1668,1684,1695,1699,1700,2249,2250,192,601,2191,2228,2229,2230,2194,2195,2231,2234,2233,2235,511,487,495,2211,2198,2247,2232,2204,2203,2202,2201,2200,2142,2208,2209,2214", "")

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Returns True only if at least one save succeeded while the dialog was open.
    ''' </summary>
    Public Function Run(ByVal _ID_TransAuft As Integer, ByVal _bolReadonly As Boolean) As Boolean
        bolReadonly = _bolReadonly
        ID_TransAuft = _ID_TransAuft

        C_Loc.LoadFormStrings(Me, True)

        '================ Initalisierung
        ucControlsTA.Init(ID_TransAuft, True)
        ucControlsFrei.Init(ID_TransAuft)

        Dim formAction As New C_FormAction(Me)
        formAction.InitCustomActionMenu()
        '================ Worddaten laden
        ValueData()
        '================ Daten laden
        RefreshData()
        '=============== Buttons aktiviern/deaktivieren
        EnableButtons(ID_TransAuft <> 0)
        ' New records start with focus on the order number field, and existing ones on the ribbon.
        If ID_TransAuft = 0 Then
            ucControlsTA.uctTANr.Focus()
        Else
            rcTransAuft.Focus()
        End If

        '========================== Position laden
        C_Position.LoadFormDX(Me)
        formAction.CustomRibbonAction("BRIRIVO_TA", AddressOf GetSelectedIDs)
        ' Blocks until the form closes, so bolChange holds the outcome of the whole session.
        ShowDialog()
        Run = bolChange
    End Function

    ''' <summary>
    ''' True is view mode, with edit and close on and save and cancel off; False reverses this.
    ''' Other handlers test bbiSpeichern.Enabled and bbiBearbeiten.Enabled to tell which mode is
    ''' active.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        ucControlsTA.EnableButtons(Value)
        ucControlsFrei.EnableButtons(Value)
        ' In read-only mode edit stays off, so edit mode can be entered only while the form is
        ' writable.
        bbiBearbeiten.Enabled = Value And Not bolReadonly

        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        If Value Then
            rcTransAuft.Focus()
        End If

    End Sub


    Private Sub RefreshData()
        ucControlsTA.RefreshData()

        '================================
        ucControlsFrei.Id_Kopf = ID_TransAuft
        ucControlsFrei.RefreshData()

        ' Reapplied after every refresh so the required and lock flags hold for the reloaded
        ' controls.
        RequiredFields(ucControlsTA.gcControls1)
        RequiredFields(ucControlsTA.gcControls2)
        RequiredFields(ucControlsFrei.gcControlsKopfFrei)
    End Sub

    Private Sub ValueData()
        ucControlsTA.ValueData()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ucControlsTA.uctTANr.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        '========================================================== Checken
        If Not ucControlsTA.CheckData() Then Exit Sub
        If Not ucControlsFrei.CheckData() Then Exit Sub

        '========================================================== Savedaten OK Speichern Anfang
        Dim newID As Integer = ucControlsTA.SaveData()

        ' A result of 0 counts as failure; the form stays in edit mode with save still enabled,
        ' which FormClosing and bbiSpeichernClose rely on.
        If newID = 0 Then Exit Sub
        ID_TransAuft = newID


        ucControlsFrei.Id_Kopf = ID_TransAuft
        ucControlsFrei.SaveData()

        ' An empty ValueID writes NULL; otherwise it goes through CLng, so "42" with ID 7 gives
        ' "... = 42 WHERE ID = 7".
        C_Data.ExecuteSQL(" UPDATE TRANSPORTAUFTRAG SET ID_ANLIEFERBESTAETIGUNG = " & If(ucControlsTA.uchAnlieferung.ValueID = "", "NULL", CLng(ucControlsTA.uchAnlieferung.ValueID).ToString()) & " WHERE ID = " & ID_TransAuft)

        RefreshData()
        bolChange = True
        EnableButtons(True)
    End Sub

    
    Private Sub F_TransAuft_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    ' The save runs synchronously; if save is still enabled afterwards, it failed
                    ' and closing is cancelled.
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    If ID_TransAuft <> 0 Then bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        C_Position.SaveFormDX(Me)
        ' In read-only mode LockOff is skipped.
        If Not bolReadonly Then C_Lock.LockOff("ID_TRANSPORTAUFTRAG", ID_TransAuft)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' A new record has nothing to return to, so the dialog closes. Save is disabled first so
        ' FormClosing does not prompt again.
        If ID_TransAuft = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
        Else
            RefreshData()
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub F_TransAuft_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' A new, writable record opens directly in edit mode.
        If Me.ID_TransAuft = 0 AndAlso bbiBearbeiten.Enabled Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As ItemClickEventArgs)
        ucControlsTA.ShowCoordinate()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        ' Edit is re-enabled only by a successful save, so a failed save keeps the dialog open.
        If bbiBearbeiten.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub RequiredFields(gc As DevExpress.XtraEditors.GroupControl)
        RequiredFieldsRecursive(gc.Controls)
    End Sub

    ''' <summary>
    ''' Walks the child controls depth first and clears ValueRequired on the listed types, matched
    ''' by runtime type name. It then fixes the required and lock flags of four named fields; these
    ''' fields are reset at each recursion level, but the final state is the same.
    ''' </summary>
    Private Sub RequiredFieldsRecursive(ctrlCol As System.Windows.Forms.Control.ControlCollection)
        For Each ct As Object In ctrlCol
            If ct.Controls.count <> 0 Then RequiredFieldsRecursive(ct.Controls)
            Select Case ct.GetType().Name
                Case "ucDate", "ucDateGALBEVIK", "ucNumber", "ucNumberGALBEVIK", "ucText", "ucTextGALBEVIK", "ucRTF", "ucRTFRLP", "ucHelp", "ucHelpGALBEVIK"
                    ct.ValueRequired = False
            End Select
        Next
        ucControlsTA.uctTANr.ValueRequired = True
        ucControlsTA.uctTANr.ValueLock = False
        ucControlsTA.uchAnlieferung.ValueLock = True
        ucControlsTA.uchBereitsmeldungNr.ValueLock = True
        ucControlsTA.uchACLOrg.ValueRequired = True
        ucControlsTA.uchACLOrg.ValueLock = False
    End Sub

End Class
