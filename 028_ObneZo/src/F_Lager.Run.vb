' Opens a modal dialog for one T_LAGER record and returns whether anything changed. Run loads the
' header fields and the latest inventory date, then tries to take a record lock and falls back to
' read-only if it fails. It then fills the grids and restores the saved layout. EnableButtons
' switches the ribbon, group boxes and tabs between browse mode (pValue True) and edit mode
' (pValue False), using bolReadOnly and bolInventur, which Run sets first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports DevExpress.Utils
Imports JalviVia
Imports CalneRio
Imports LanviVo
Imports ObraBex
Imports DevExpress.XtraPrinting
Imports MidetorLocCore
Imports DorlaVex

Partial Public Class F_Lager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pIdT_Lager As Integer, pReadOnly As Boolean) As Boolean
        Dim dt As DataTable
        Dim dr As DataRow
        IdT_Lager = pIdT_Lager
        bolReadOnly = pReadOnly
        C_Loc.LoadFormStrings(Me, True)
        Dim FormAction As New C_FormAction(Me)
        FormAction.InitCustomActionMenu()
        FormAction.CustomRibbonAction("LAGER", AddressOf GetSelectedIDs)
        gvZugang.ViewCaption = ColString("3996")
        gvAbgang.ViewCaption = ColString("3997")
        gvInventurKopf.ViewCaption = xtpInventur.Text
        dt = C_Data.Table("SELECT T_LAGERBEREICH.KURZ LAGERBEREICH,T_LAGERGRUPPE.KURZ LAGERGRUPPE,T_LAGER.KURZ LAGER,T_ME.KURZ ME,T_LAGER.IST_INVENTURLAGER FROM T_LAGER LEFT JOIN T_LAGERGRUPPE ON T_LAGERGRUPPE.ID = T_LAGER.ID_T_LAGERGRUPPE LEFT JOIN T_LAGERBEREICH ON T_LAGERBEREICH.ID = T_LAGERGRUPPE.ID_T_LAGERBEREICH LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME WHERE T_LAGER.ID = " & IdT_Lager)
        If dt.Rows.Count = 0 Then
            ' With no matching record, a blank row keeps the field reads below working; they then
            ' give empty labels and a non-inventory flag.
            dr = dt.NewRow()
        Else
            dr = dt.Rows(0)
        End If
        dt = Nothing
        Text = dr("LAGERBEREICH").ToString() & " - " & dr("LAGERGRUPPE") & " - " & dr("LAGER").ToString()
        LabelControl1.Text = dr("ME").ToString()
        LabelControl3.Text = dr("ME").ToString()
        LabelControl5.Text = dr("ME").ToString()
        LabelControl6.Text = dr("ME").ToString()
        ' AndAlso stops the Boolean cast when the column is DBNull, because DBNull.ToString() is
        ' "" and so the check ends before the cast.
        bolInventur = (dr("IST_INVENTURLAGER").ToString() <> "" AndAlso dr("IST_INVENTURLAGER"))
        ' bolLoad is True only while the date editor is filled from the database.
        bolLoad = True
        ' The header with the highest ID for this record counts as the latest inventory.
        Dim dtInv As DataTable = C_Data.Table("SELECT DATUM FROM LAGERINVENTUR_KOPF WHERE ID IN (SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = " & IdT_Lager & ")")
        If dtInv.Rows.Count > 0 Then
            Dim dtm As Date = dtInv.Rows(0)("DATUM")
            beiBuchungen.EditValue = dtm
        End If
        dtInv = Nothing
        bolLoad = False
        If Not bolReadOnly Then
            ' If the lock cannot be taken, the dialog still opens but in read-only mode.
            If Not C_Lock.LockOn("ID_T_LAGER", IdT_Lager) Then bolReadOnly = True
        End If
        RefreshGridLager()
        RefreshGridInventur(0)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcZugang, gcAbgang, gcInventurKopf})
        ' bolChange is reset just before the modal loop, so the return value shows only changes
        ' made while the dialog was open.
        bolChange = False
        ShowDialog()
        Return bolChange
    End Function

    Public Function GetSelectedIDs() As String
        Return IdT_Lager
    End Function

    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcKopf)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, grInventur)
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                bbiNeu.Enabled = False
                bbiBearbeiten.Enabled = If(bolReadOnly, False, pValue)
                bbiLoschen.Enabled = False
            Case xtpInventur.Name
                bbiNeu.Enabled = If(bolReadOnly, False, pValue)
                ' Prefixing "0" turns a null ID into "0", which compares as 0 and disables the
                ' button; an ID of 15 becomes "015", which compares as 15.
                bbiBearbeiten.Enabled = Not bolReadOnly AndAlso pValue AndAlso gvInventurKopf.FocusedRowHandle >= 0 AndAlso "0" & gvInventurKopf.GetFocusedRowCellValue("ID").ToString() <> 0
                bbiLoschen.Enabled = bbiBearbeiten.Enabled
                ucdInventur.ValueLock = (Not pValue AndAlso CBool(bbiNeu.Tag = ""))
                teInventur.Enabled = Not ucdInventur.ValueLock
                bbiZert.Enabled = bbiBearbeiten.Enabled
            Case xtpKalkulation.Name
        End Select
        bbiZert.Visibility = IIf(xtc.SelectedTabPage.Name = xtpInventur.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ' Inventory records never allow new bookings, even when editing is otherwise allowed.
        bbiNewBuchung.Enabled = xtc.SelectedTabPage.Name = xtpBuchung.Name AndAlso bbiBearbeiten.Enabled AndAlso Not bolInventur
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue
        gvInventur.OptionsBehavior.Editable = Not pValue
        sbAdd.Enabled = Not pValue
        sbDel.Enabled = Not pValue
        ' In edit mode every tab except the current one is disabled, so the user cannot leave an
        ' unsaved edit.
        For i = 0 To xtc.TabPages.Count - 1
            If xtc.SelectedTabPageIndex <> i Then xtc.TabPages(i).PageEnabled = pValue
        Next
        ' These two settings apply after the loop, so they override it in either mode.
        If bolInventur Then xtpInventur.PageEnabled = False
        xtpKalkulation.PageEnabled = False
    End Sub

End Class
