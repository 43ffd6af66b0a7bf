' Shows one KLEINKUNDE record in a modal dialog, with a view mode and an edit mode. Run stores the
' record id, loads the fields through RefreshData and sets the starting mode. It then blocks in
' ShowDialog and returns whether a save succeeded. EnableButtons switches between the two modes.
' Speichern writes the fields and then reuses Abbrechen to leave edit mode. Closing the form while
' Speichern is enabled asks whether to save first.
Imports Microsoft.VisualBasic.MsgBoxResult
Imports LanviVo
Imports MidetorLocCore
Imports DorlaVex
Imports ValvaLia
Imports ObraBex
Imports CalneRio.C_MsgboxMeldung
Public Class F_KleinKunde
    ' hier logischen und impliziten Quellcode des Formulars, Bindings, etc. anlegen
    Dim ID_ADR_KK As Integer
    ''' <summary>
    ''' Set to True only after a save has passed the required-field check; Run returns it.
    ''' </summary>
    Dim bolRun As Boolean
    Public Function Run(ByVal bolReadOnly As Boolean, ByRef _ID_ADR_KK As Integer) As Boolean
        ID_ADR_KK = _ID_ADR_KK
        ' Formular Laden
        LoadFormStrings(Me, True)
        RefreshData()
        ' Position des Formulars abgrasen und setzen
        C_Position.LoadFormDX(Me)

        bbiBearbeiten.Enabled = Not bolReadOnly
        ' An existing record opens in view mode, while id 0 opens directly in edit mode with
        ' Speichern enabled.
        EnableButtons(ID_ADR_KK <> 0)

        bolRun = False
        ' Blocks until the form closes, so bolRun and the id are read only after editing has
        ' finished.
        Me.ShowDialog()

        Run = bolRun
        _ID_ADR_KK = ID_ADR_KK
    End Function

    Private Sub F_KLEINKUNDE_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Speichern button means the form is still in edit mode.
        If bbiSpeichern.Enabled() Then
            Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22")
                Case Yes
                    bbiSpeichern.PerformClick()
                    ' After a successful save Speichern is disabled, either because the form
                    ' closes or because EnableButtons(True) runs. If it is still enabled, the
                    ' required check failed and closing is cancelled.
                    If bbiSpeichern.Enabled() Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case No
                    ' For an existing record, Abbrechen discards the edits by reloading the data.
                    If ID_ADR_KK <> 0 Then bbiAbbrechen.PerformClick()
                Case Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' Position des Formulars abgrasen und Speichern
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        C_Focus.SetFocus(Me, ucKK.uctAnrede)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Nothing is written and bolRun stays False unless every required field in gcMain passes.
        If C_Layout.RequiredCheckDX("", ucKK.gcMain) Then
            ' For an existing record, IIf gives the ACL, creator and DATUM pairs an empty column
            ' name. Only a new record (id 0) names those creation columns, while the change user
            ' and change date are always named.
            C_Layout.ExecuteFormatSQL("KLEINKUNDE", "ID", ID_ADR_KK, _
                                      {{IIf(ID_ADR_KK = 0, "ID_ACL", ""), C_SharedData.ID_ACL}, _
                                       {IIf(ID_ADR_KK = 0, "ID_USERS", ""), C_SharedData.ID_User}, _
                                       {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, _
                                       {IIf(ID_ADR_KK = 0, "DATUM", ""), "GETDATE()"}, _
                                       {"DATUM_ANDERUNG", "GETDATE()"}, _
                                       {"ANREDE", ucKK.uctAnrede}, _
                                       {"VORNAME", ucKK.uctVorName}, _
                                       {"NAME", ucKK.uctName}, _
                                       {"STRASSE", ucKK.uctStrasse}, _
                                       {"PLZ", ucKK.uctPLZ}, _
                                       {"ORT", ucKK.uctORT}, _
                                       {"TELEFON", ucKK.uctTelefon}, _
                                       {"TELEFAX", ucKK.uctTelefax}, _
                                       {"ID_T_NATIONEN", ucKK.uchNationen}, _
                                       {"UID_NUMMER", ucKK.uctUID_Nr} _
                                      })
            bolRun = True
            ' Reuses the cancel logic, which closes the form for id 0 and returns an existing
            ' record to view mode with fresh data.
            bbiAbbrechen.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' A new record has nothing stored to show again, so cancelling closes the whole dialog.
        If ID_ADR_KK = 0 Then
            Me.Close()
        Else
            EnableButtons(True)
            RefreshData()
        End If
    End Sub

    ' Steuern der Funktionstaste
    Private Sub EnableButtons(ByVal Value As Boolean)
        ' Value True means view mode, with the group box disabled and only Bearbeiten and Close
        ' usable. False means edit mode, with the inverse settings.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, ucKK.gcMain)
        bbiBearbeiten.Enabled = Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        CalneRio.C_Menu.SetRibbonObjectVisibility(rc)
    End Sub

    Private Sub RefreshData()
        ' The one-row derived table KOPF, left-joined, always yields exactly one row, even for id
        ' 0 or an unknown id. Rows(0) therefore exists, and missing columns become empty strings
        ' through DBNull.ToString.
        Dim ADRESSE As DataTable
        ' Tabellen und Datagridview Füllen
        ADRESSE = C_Data.Table("SELECT KLEINKUNDE.NAME,KLEINKUNDE.VORNAME,KLEINKUNDE.ANREDE,KLEINKUNDE.STRASSE,KLEINKUNDE.PLZ,KLEINKUNDE.ID_T_NATIONEN,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG AS NATIONENLANG,KLEINKUNDE.ORT,KLEINKUNDE.TELEFON,KLEINKUNDE.TELEFAX,KLEINKUNDE.UID_NUMMER " & _
                        "FROM (SELECT " & ID_ADR_KK & " AS ID) KOPF " & _
                        "LEFT JOIN KLEINKUNDE ON KLEINKUNDE.ID = KOPF.ID " & _
                        "LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = KLEINKUNDE.ID_T_NATIONEN")
        ucKK.uctAnrede.Value = ADRESSE.Rows(0).Item("ANREDE").ToString
        ucKK.uctVorName.Value = ADRESSE.Rows(0).Item("VORNAME").ToString
        ucKK.uctName.Value = ADRESSE.Rows(0).Item("NAME").ToString
        ucKK.uctStrasse.Value = ADRESSE.Rows(0).Item("STRASSE").ToString
        ucKK.uctPLZ.Value = ADRESSE.Rows(0).Item("PLZ").ToString
        ucKK.uctORT.Value = ADRESSE.Rows(0).Item("ORT").ToString
        ucKK.uctTelefon.Value = ADRESSE.Rows(0).Item("TELEFON").ToString
        ucKK.uctTelefax.Value = ADRESSE.Rows(0).Item("TELEFAX").ToString
        ' The nation control receives the key, the short code and the long name from the joined
        ' T_NATIONEN row.
        ucKK.uchNationen.ValueID = ADRESSE.Rows(0).Item("ID_T_NATIONEN").ToString
        ucKK.uchNationen.Value = ADRESSE.Rows(0).Item("KURZ_NATIO").ToString
        ucKK.uchNationen.ValueLong = ADRESSE.Rows(0).Item("NATIONENLANG").ToString
        ucKK.uctUID_Nr.Value = ADRESSE.Rows(0).Item("UID_NUMMER").ToString
        ADRESSE = Nothing
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closing goes through the FormClosing handler, which saves the form position.
        Me.Close()
    End Sub
End Class
