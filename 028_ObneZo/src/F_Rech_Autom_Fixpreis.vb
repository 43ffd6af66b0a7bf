' Asks the user for a fixed amount in a modal dialog, with localized captions, and reports through
' Run whether OK was pressed.
Imports DevExpress.XtraBars.Ribbon
Imports ValvaLia
Imports MidetorLocCore
Imports ObraBex
Imports System.ComponentModel

Public Class F_Rech_Autom_Fixpreis
    ''' <summary>
    ''' True only when the dialog was closed through OK.
    ''' </summary>
    Private bolRun As Boolean
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(2, "142,2167,2597", "")
    Public Function Run(ByRef FIXBETRAG As String) As Boolean
        C_Loc.LoadFormStrings(Me, True)
        Text = ColString("2597")

        lcText.Text = C_Loc.MeldungText("IN-HE-13")
        lcEinh.Text = ColString("2167")

        bbiOK.Caption = ColString("142")

        ' Reset on every call so that a reused form does not report an earlier OK.
        bolRun = False
        Me.ShowDialog()
        ' The typed amount is returned even when the dialog was cancelled.
        FIXBETRAG = ucnFIXBETRAG.Value
        Return bolRun
    End Function
    Private Sub bbiOK_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
        Me.Close()
        ' Setting this after Close still counts, because ShowDialog returns only after this
        ' handler ends.
        bolRun = True
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub ucnFIXBETRAG_ValuePressEnter() Handles ucnFIXBETRAG.ValuePressEnter
        ' Enter only moves focus to OK and does not confirm the dialog.
        C_Focus.SetFocus(Me, bbiOK)
    End Sub
    Private Sub ucnFIXBETRAG_ValuePressTab(forward As Boolean) Handles ucnFIXBETRAG.ValuePressTab
        C_Focus.SetFocus(Me, bbiOK)
    End Sub
End Class
