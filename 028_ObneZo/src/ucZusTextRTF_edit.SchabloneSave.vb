' Exports the rich-text editor's current content as RTF bytes and passes them to the F_ZusTexte
' dialog to be stored as a template. The dialog gets a document-type flag derived from the
' control's table name, and for order headers from their TYP column. A true result from the dialog
' sets the control's change flag, and that flag stays set once it is true.
Imports DevExpress.XtraBars
Imports System.IO
Imports DevExpress.XtraRichEdit
Imports DorlaVex
Imports CalneRio
Imports JalviVia

Partial Public Class ucZusTextRTF_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub bbiSchabloneSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSchabloneSave.ItemClick

        ' The selected model's ID is carried in the bar item's Name; a non-numeric Name yields 0.
        Dim intID As Integer = IIf(IsNumeric(bsiModelle.Name),
                                        bsiModelle.Name, 0)

        Dim stream As New System.IO.MemoryStream()
        ' The whole document is written as RTF into memory, and the dialog receives the raw bytes
        ' through stream.ToArray().
        recRich.Document.SaveDocument(stream, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

        ' "0" is the fallback selector for any table or order type not listed below.
        Dim strSelector As String = "0"
        Select Case strTable
            Case "ANGEBOT_KOPF"
                strSelector = "IST_ANGEBOT"
            Case "RECH_KOPF"
                strSelector = "IST_RECHNUNG"
            Case "BM_KOPF"
                strSelector = "IST_BM"
            Case "AUFTRAG_KOPF_WAREN"
                Dim auftragstyp As String = ""
                ' Order headers need their TYP to pick a selector, e.g. TYP "BESTAT" gives
                ' "IST_AUFTRAG_BESTAT"; a missing row leaves auftragstyp empty and the selector
                ' "0".
                Dim Auftrag_Kopf As DataTable = C_Data.Table("SELECT TYP FROM AUFTRAG_KOPF_WAREN WHERE ID = " & ID_Kopf)
                If Auftrag_Kopf.Rows.Count = 1 Then
                    auftragstyp = Auftrag_Kopf.Rows(0).Item(0).ToString
                End If
                Auftrag_Kopf = Nothing
                Select Case auftragstyp
                    Case "KALKUL"
                        strSelector = "IST_AUFTRAG_KALKUL"
                    Case "ANGEBOT"
                        strSelector = "IST_AUFTRAG_ANGEBOT"
                    Case "BESTAT"
                        strSelector = "IST_AUFTRAG_BESTAT"
                    Case "ABNAHME"
                        strSelector = "IST_AUFTRAG_ABNAHME"

                    Case Else
                        strSelector = "0"
                End Select
        End Select

        Dim frmSt As New F_ZusTexte


        Dim bolChanged As Boolean = frmSt.Run(intID, stream.ToArray(), ZusTextIndex, Id_T_KatAdr, strSelector)

        frmSt.Dispose()
        ' Only raises the flag and never clears it, so an earlier change is not lost when this
        ' dialog reports false.
        If Not bolModelChanged Then
            bolModelChanged = bolChanged
        End If

    End Sub


End Class
