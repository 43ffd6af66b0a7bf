' Opens one offer header record in a ribbon form, either as a blocking dialog or as an MDI child,
' and tears it down again when the form closes. Run locks the record when opened modally, reads
' the record's locked date and contract link, creates the child panels and hands each the offer id
' plus a read-only flag, wires the panel header buttons to one shared handler, restores saved
' layout and then shows the form. On closing, an active edit or a failed document check cancels
' the close; otherwise layout is saved, the lock released and the MDI manager told whether data
' changed.
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports Microsoft.Extensions.AI
Imports MidetorAI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio
Imports JaldeRio

Partial Public Class F_Angebot
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set True only while Run fills the locked checkbox from the database, and False at every
    ''' other point in the shown code.
    ''' </summary>
    Dim bolLoad As Boolean = False

    ''' <summary>
    ''' Loaded once per form instance when it is created; the caption lookups in Run read items by
    ''' these keys, so any key used there must be in this list or Collection.Item throws.
    ''' </summary>
    Dim ColString As Collection = C_Loc.LoadColString(0, "214,390,157,1282,1419,1911,1924,1937,1938,1939,1936,1942,1926,1940,1941", "")

    ''' <summary>
    ''' Run does not return until ShowDialog ends, so bolChange already holds the value set in
    ''' FormClosing.
    ''' </summary>
    Public Function RunModal(pIdAngebotKopf As Integer, pReadOnly As Boolean, pTypKat As String) As Boolean
        Run(pIdAngebotKopf, pReadOnly, pTypKat, True)
        Return bolChange
    End Function

    ''' <summary>
    ''' Show returns at once, so the change flag can only be preset here; a new offer (id 0) is
    ''' marked changed before the user does anything.
    ''' </summary>
    Public Sub RunMDI(pIdAngebotKopf As Integer, pReadOnly As Boolean, pTypKat As String)
        Run(pIdAngebotKopf, pReadOnly, pTypKat, False)
        If pIdAngebotKopf = 0 Then bolChange = True
    End Sub

    Private Sub Run(pIdAngebotKopf As Integer, pReadOnly As Boolean, pTypKat As String, pIsModal As Boolean)

        ' The record lock is taken only for a modal open of an existing offer; if another holder
        ' has it, the form silently drops to read-only.
        If pIsModal AndAlso pIdAngebotKopf > 0 Then
            If Not C_Lock.LockOn("ID_ANGEBOT_KOPF", pIdAngebotKopf) Then pReadOnly = True
        End If
        IdAngebotKopf = pIdAngebotKopf
        bolReadOnly = pReadOnly
        bolChange = False
        KatTyp = pTypKat

        docKunde.Caption = ColString.Item("1911")
        docKopf.Caption = ColString.Item("1924")
        docHolz.Caption = ColString.Item("1937")
        docZusTextRTF.Caption = ColString("1938")
        docZusTextRTF2.Caption = ColString("1939")
        docAbschlag.Caption = ColString.Item("1942")
        docPDF.Caption = ColString.Item("390")
        docVertrag.Caption = ColString.Item("1936")

        RefreshCaption()

        bolLoad = True
        ' No row (for example id 0) or a NULL DATUM_GESPERRT leaves the checkbox cleared; any
        ' stored date checks it.
        Dim tableStatus As DataTable = C_Data.Table(" SELECT DATUM_GESPERRT " & _
                                                    " FROM ANGEBOT_KOPF WHERE " & _
                                                    "ANGEBOT_KOPF.ID = " & CStr(IdAngebotKopf))
        bciGesperrt.Checked = ((tableStatus.Rows.Count > 0) AndAlso Not IsDBNull(tableStatus.Rows(0)("DATUM_GESPERRT")))
        tableStatus = Nothing
        bolLoad = False

        objKunde = New ucKunde()
        objKopfInfo = New ucAngebotKopf_info()
        objVertragInfo = New ucVertrag_info()
        objAbschlagInfo = New ucAngebotAbschlag_info()
        objArtikelEdit = New ucArtikel_edit()
        objHolzInfo = New ucAngebotHolz_info()
        objZusTextRTF1Info = New ucZusTextRTF_info()
        objZusTextRTF2Info = New ucZusTextRTF_info()

        objKunde.Run(IdAngebotKopf, "ANGEBOT_KOPF")
        objKopfInfo.Run(IdAngebotKopf)
        ' The linked contract id falls back to 0 when the offer row is missing or its contract
        ' column is NULL.
        Dim tableVertrag As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF " & _
                                                     "FROM ANGEBOT_KOPF WHERE ID = " & CStr(IdAngebotKopf))
        If tableVertrag.Rows.Count = 0 OrElse IsDBNull(tableVertrag.Rows(0).Item(0)) Then
            IdVertragKopf = 0
        Else
            IdVertragKopf = CInt(tableVertrag.Rows(0).Item(0))
        End If
        objVertragInfo.Run(IdVertragKopf)
        ' These panels get read-only when the form is read-only or the offer is locked, so a
        ' locked offer cannot be edited here even when opened for editing; the customer, header
        ' and contract panels get no such flag.
        objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
        objArtikelEdit.Run("ANGEBOT_KOPF", IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
        objHolzInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
        objZusTextRTF1Info.Run(IdAngebotKopf, "ANGEBOT_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
        objZusTextRTF2Info.Run(IdAngebotKopf, "ANGEBOT_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)

        objPDFDocuments = New ucAngebotDocuments()
        objPDFDocuments.LoadDocuments(IdAngebotKopf)
        objPDFDocuments.ShowRibbonBar(False)

        C_Loc.LoadFormStrings(Me, True)
        Dim objFormAction As New C_FormAction(Me)
        objFormAction.InitCustomActionMenu()
        InitReportsList()

        ' Each header button is tied to a bar item by a key, and every panel routes its clicks to
        ' the same CustomButtonClick handler.
        docHolz.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiPreise, "PREISE"))
        docHolz.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiHIZ, "HIZ"))
        AddHandler docHolz.CustomButtonClick, AddressOf CustomButtonClick
        docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModel_Spalten, "ART_MODEL_SPALTEN"))
        docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModelle, "ART_MODELLE"))
        docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtSpalten, "ART_SPALTEN"))
        docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtPos, "ART_POS"))
        AddHandler docArtikel.CustomButtonClick, AddressOf CustomButtonClick
        docAbschlag.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiAbschlagDelete, "ABSCHLAG_DEL"))
        AddHandler docAbschlag.CustomButtonClick, AddressOf CustomButtonClick
        docZusTextRTF.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt1Delete, "ZUS1TXTDEL"))
        AddHandler docZusTextRTF.CustomButtonClick, AddressOf CustomButtonClick
        docZusTextRTF2.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt2Delete, "ZUS2TXTDEL"))
        AddHandler docZusTextRTF2.CustomButtonClick, AddressOf CustomButtonClick

        RefreshCaption()
        EnableButtons()
        InitModelle_Spalten(0)

        ' The custom ribbon actions get the current offer id through GetSelectedIDs, as a single
        ' id string.
        objFormAction.CustomRibbonAction("ANGEBOT", AddressOf GetSelectedIDs)

        ' Widget layout is restored by form name only after all child panels exist.
        clVW = New C_WidgetView(wvRechnung)
        clVW.LoadConfiguration(Me.Name)

        C_Position.LoadFormDX(Me)

        objHolzInfo.gvHolz.BestFitColumns()
        objArtikelEdit.gvMain.BestFitColumns()

        ' Everything above must be set before this point, because ShowDialog blocks until the form
        ' closes.
        If pIsModal Then ShowDialog() Else Show()

    End Sub

    Public Function GetSelectedIDs() As String
        Return CStr(IdAngebotKopf)
    End Function

    Private Sub F_Angebot_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' And binds tighter than OrElse, so each check pairs a non-null maximized control with its
        ' IsEditing; the cast expects the given edit control type in that panel. Any panel still
        ' editing cancels the close.
        If (Not IsNothing(docKopf.MaximizedControl)) AndAlso CType(docKopf.MaximizedControl, ucAngebotKopf_edit).IsEditing OrElse
           (Not IsNothing(docHolz.MaximizedControl)) AndAlso CType(docHolz.MaximizedControl, ucAngebotHolz_edit).IsEditing OrElse
           ((Not IsNothing(docZusTextRTF.MaximizedControl)) AndAlso CType(docZusTextRTF.MaximizedControl, ucZusTextRTF_edit).IsEditing) OrElse
           ((Not IsNothing(docZusTextRTF2.MaximizedControl)) AndAlso CType(docZusTextRTF2.MaximizedControl, ucZusTextRTF_edit).IsEditing) OrElse
           (Not IsNothing(docAbschlag.MaximizedControl)) AndAlso CType(docAbschlag.MaximizedControl, ucAngebotAbschlag_edit).IsEditing OrElse
           (Not IsNothing(docVertrag.MaximizedControl)) AndAlso CType(docVertrag.MaximizedControl, ucVertragKopf_edit).IsEditing Then
            e.Cancel = True
            Exit Sub
        End If
        ' An editable form can close only after the document check passes, and a passing close
        ' always reports a change.
        If bolReadOnly = False Then
            If C_Angebot.CheckDokument(IdAngebotKopf) = False Then
                e.Cancel = True
                Exit Sub
            End If
            bolChange = True
        End If
        ' Layout is saved and the lock released on every completed close, including MDI opens that
        ' never took a lock.
        C_Position.SaveFormDX(Me)
        C_Lock.LockOff("ID_ANGEBOT_KOPF", IdAngebotKopf)
        c_mdi.MDIFormClose(Handle, bolChange, IdAngebotKopf)
    End Sub

End Class
