Imports DevExpress.Pdf
Imports DevExpress.XtraEditors
Imports DorlaVex
Imports LanviVo
Imports WfpLocCore

Public Class ucRechDocuments

    ''' <summary>
    ''' LoadDocuments applies this to the Storno tab, and the Load handler applies it again after
    ''' loading the form strings.
    ''' </summary>
    Dim TextDocStorno As String

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Public Sub LoadDocuments(ByVal Id_Kopf As Integer)

        ' Clear the title first so a title from an earlier call does not carry over.
        TextDocStorno = ""

        ' check if document Storno exists
        Dim bolDocumentStorno As Boolean = False
        Dim StornoRef As Integer = 0

        ' The "0" in front of the id only adds a leading zero: 57 becomes "ID= 057", which the
        ' database reads as 57.
        Dim tblStorno As DataTable = C_Data.Table("SELECT RECH_KOPF.DATUM_STORNO,ID_RECH_KOPF_STORNO_REF FROM RECH_KOPF WHERE ID= 0" & Id_Kopf)
        If tblStorno.Rows.Count Then
            ' A null date gives "", so the record counts as not cancelled.
            bolDocumentStorno = (tblStorno.Rows(0)("DATUM_STORNO").ToString <> "")
            ' A null reference gives "" and so "0", which converts to 0; a reference of 42 gives
            ' "042", which converts to 42. So 0 always means no reference.
            StornoRef = "0" & tblStorno.Rows(0)("ID_RECH_KOPF_STORNO_REF").ToString
        End If
        tblStorno = Nothing

        ' The Storno tab is shown only when DATUM_STORNO holds a value. A missing row hides it
        ' too.
        xtpDocStorno.PageVisible = bolDocumentStorno

        ucDocRechnung.Zoom("RECH_DOK")
        ucDocLieferschein.Zoom("RECH_LIEF")
        ucDocStorno.Zoom("RECH_STORNO")
        ucDocument.Zoom("RECH_DOC")

        ' vordefinierte Einstellung:
        ' Parameter = Document 
        Dim Id_Kopf_Document As Integer = Id_Kopf
        ' 0 makes LoadDocument1 return False, which hides the Document tab. It stays 0 unless the
        ' option is 1 and one of the branches below sets it.
        Dim Id_Kopf_Storno As Integer = 0

        '-----------------------------------------------------------------------------------
        ' Prüfen, ob anstelle des Documents der Beleg für Storno angezeigt werden soll
        '-----------------------------------------------------------------------------------
        If (C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1) Then

            ' Beide Belege, Document sowie Storno anzeigen
            '-----------------------------------------------------------------------------------
            ' dazu müssen folgende Bedingungen zutreffen, ansosnten erfolgt eine Anzeige des 
            ' der Belege so:
            ' Document   -> Document (wenn vorhanden), sonst Rechnung
            ' Storno     -> Rechnung oder Storno
            '-----------------------------------------------------------------------------------
            ' Beide Belege = mehr als 1 Beleg vorhanden
            '-----------------------------------------------------------------------------------

            Dim strLoc As Collection = C_Loc.LoadColString(0, "3994,3201,4244", "")

            ' Prüfen, ob der Beleg ein Storno hat
            Dim tblStornoRef As DataTable = C_Data.Table("SELECT ID FROM RECH_KOPF WHERE ID_RECH_KOPF_STORNO_REF = " & Id_Kopf & " ORDER BY ID")
            ' The rows are ordered by ID. The first referencing record stands for the related
            ' document and a second one goes to the Document tab. Any rows after the second are
            ' not used.
            Select Case tblStornoRef.Rows.Count
                Case 0
                    ' Storno: kein Document vorhanden
                    Id_Kopf_Document = 0
                Case 1
                    ' Storno: kein Document vorhanden
                    Id_Kopf_Document = tblStornoRef.Rows(0)("ID")
                Case Else
                    ' Storno: 2 Belege vorhanden (kann nur bei Erstes Storno sein)
                    Id_Kopf_Document = tblStornoRef.Rows(0)("ID")
                    ' LoadDocument1 reads this record's invoice document for the Document tab.
                    Id_Kopf_Storno = tblStornoRef.Rows(1)("ID")

                    ' Text für Document ändern: "Rechnung" -> "Document"
                    xtpDocument.Text = strLoc.Item("3994")

            End Select
            tblStornoRef = Nothing

            ' This is non-zero only when at least one record references Id_Kopf (Case 1 or Case
            ' Else).
            If Id_Kopf_Document Then
                ' das Storno ist ein Beleg, Text ändern zu "Storno-Belege"
                Me.TextDocStorno = strLoc.Item("4244")

            ElseIf StornoRef Then

                ' die Rechnung hat ein Storno, Storno ist dabei ein Beleg
                ' Text ändern zu "Storno-Belege", sofeern die Rechnung das Beleg ist
                Dim tblStorno2 As DataTable = C_Data.Table("SELECT ID FROM RECH_KOPF WHERE ID_RECH_KOPF_STORNO_REF = " & StornoRef & " ORDER BY ID")
                ' The current record itself carries this StornoRef, so this ordered query returns
                ' at least that row and Rows(0) exists. The lowest ID comes first.
                If tblStorno2.Rows(0)("ID") = Id_Kopf Then
                    Me.TextDocStorno = strLoc.Item("4244")

                ElseIf tblStorno2.Rows.Count > 1 AndAlso tblStorno2.Rows(1)("ID") = Id_Kopf Then
                    ' // Ok, die Rechnung ist Storno, kein Beleg
                    Id_Kopf_Storno = StornoRef

                    ' This is reached only when the current record is the second, by ID, of the
                    ' records that reference StornoRef. The Document tab then shows StornoRef.
                    xtpDocument.Text = strLoc.Item("3201")

                End If
                tblStorno2 = Nothing

            End If


        End If

        ' Rechnung Dokument laden und anzeigen
        LoadRechnung(Id_Kopf, False)

        ' Lieferschein Dokument laden und anzeigen
        LoadLieferschein(Id_Kopf, False)

        ' Storno Rechnungs-Dokument laden und anzeigen
        LoadStornoRechnung(Id_Kopf, False)

        ' Document laden (falls vorhanden und sichtbar)
        xtpDocument.PageVisible = LoadDocument1(Id_Kopf_Storno)

        ' set Tab Page DocStorno (nur bei vorhandene Storno sichtbar)
        If (Me.TextDocStorno <> "") Then Me.xtpDocStorno.Text = Me.TextDocStorno

    End Sub


    ''' <summary>
    ''' On success the public overloads also switch to their own tab.
    ''' </summary>
    Public Function LoadRechnung(ByVal Id_Kopf As Integer) As Boolean
        Dim rc As Boolean = LoadRechnung(Id_Kopf, True)
        Return rc
    End Function


    ''' <summary>
    ''' This replaces whatever the Rechnung viewer shows, including a cancellation document chosen
    ''' by LoadRechnung, with the invoice PDF. Nothing is printed when there are no bytes.
    ''' </summary>
    Public Sub PrintRechnung(ByVal Id_Kopf As Integer)

        Dim objDOk As New LanreTo.C_Dok_File_Rech
        Dim bArrayData() As Byte = objDOk.GetRechDokumentByte(Id_Kopf)
        If Not bArrayData Is Nothing Then
            ' This BeginUpdate must be matched by the EndUpdate below.
            Me.xtcPdfDocuments.BeginUpdate()
            Dim memoryStream As New IO.MemoryStream(bArrayData)
            Me.ucDocRechnung.pvPdf.LoadDocument(memoryStream)

            ' A new PrinterSettings object starts out on the system default printer.
            Dim printerSettingsInternal As New Printing.PrinterSettings()
            Dim documentPrinterSettings As New PdfPrinterSettings(printerSettingsInternal)
            ucDocRechnung.pvPdf.Print(documentPrinterSettings)
            Me.ucDocRechnung.pvPdf.Refresh()

            Me.xtcPdfDocuments.EndUpdate()

        End If

    End Sub

    ''' <summary>
    ''' When the option is 1 and no record references Id_Kopf, but Id_Kopf is the lowest-ID record
    ''' referencing its own StornoRef, the cancellation document of Id_Kopf is shown instead of its
    ''' invoice. Returns True only when PDF bytes exist.
    ''' </summary>
    Private Function LoadRechnung(ByVal Id_Kopf As Integer, ByVal bolChangePage As Boolean) As Boolean
        Dim rc As Boolean = False

        '-----------------------------------------------------------------------------------
        ' Prüfen, ob anstelle des Rechnungsbelegs das Stornobeleg angezeigt werden soll
        ' da keine Rechnung, sondern nur Storno vorhanden ist.
        ' dazu müssen folgende Bedingungen zutreffen:
        ' - Optionen: Anzeige des Belegs für Stornos aktiv
        ' - Keine Rechnung vorhanden (mit ID_RECH_KOPF_STORNO_REF)
        '-----------------------------------------------------------------------------------
        ' Default: Anzeige Rechnung
        ' dazu wird Rechnung oder Storno geladen.
        Dim bolShowStorno As Boolean

        If (C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1) Then

            ' Prüfen, ob entsprechende Rechnung (mit ID_RECH_KOPF_STORNO_REF) vorhanden ist
            Dim tblStorno As DataTable = C_Data.Table("SELECT ID FROM RECH_KOPF WHERE ID_RECH_KOPF_STORNO_REF = " & Id_Kopf)
            If (tblStorno.Rows.Count = 0) Then

                ' keine Rechnung vorhanden

                ' Prüfen, ob Optionen es erlaubt, anstelle des Rechnungsbelegs das Stornobeleg 
                ' anzuzeigen (wird mit ID_RECH_KOPF_STORNO_REF gefunden, wenn vorhanden)
                ' es wird durch StornoRef geprüft, ob ein Beleg zu diesem Rechnung vorhanden oder nicht
                Dim tblStornoRef As DataTable = C_Data.Table("SELECT ID_RECH_KOPF_STORNO_REF FROM RECH_KOPF WHERE ID = " & Id_Kopf)
                If tblStornoRef.Rows.Count Then

                    ' A null reference reads as "" and leaves the invoice document selected.
                    If (tblStornoRef.Rows(0)(0).ToString <> "") Then

                        ' ist der vorhandener Beleg Rechnung oder Storno?
                        ' es wird zusätzlich ein Beleg gefunden, und zwar die Rechnung der StornoRef
                        ' 1. Fall: nur einen Beleg (StornoRef) -> Rechnung Beleg
                        ' 2. Fall 2 Belege (einer von StornoRef, der andere von ID): 
                        '            Rechnung Beleg vorhanden; Stornorechnungsbeleg anzuzeigen
                        Dim tblStornoRef2 As DataTable = C_Data.Table("SELECT ID FROM RECH_KOPF WHERE ID_RECH_KOPF_STORNO_REF = " & tblStornoRef.Rows(0)(0) & " ORDER BY ID")
                        ' Rows(0) exists because Id_Kopf itself carries this reference.
                        If (tblStornoRef2.Rows(0)("ID") = Id_Kopf) Then
                            bolShowStorno = True
                        End If
                        tblStornoRef2 = Nothing

                    End If

                End If
                tblStornoRef = Nothing

            End If
            tblStorno = Nothing

        End If

        ' lesen DB
        Dim objDOk As New LanreTo.C_Dok_File_Rech
        Dim bArrayData() As Byte
        If (bolShowStorno) Then
            bArrayData = objDOk.GetStornoDokumentByte(Id_Kopf)
        Else
            bArrayData = objDOk.GetRechDokumentByte(Id_Kopf)
        End If
        If Not bArrayData Is Nothing Then
            Me.xtcPdfDocuments.BeginUpdate()
            Dim memoryStream As New IO.MemoryStream(bArrayData)
            Me.ucDocRechnung.pvPdf.LoadDocument(memoryStream)

            ' Document Name
            Dim tblRech As DataTable = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & Id_Kopf)
            If tblRech.Rows.Count > 0 Then
                Me.ucDocRechnung.docName = tblRech.Rows(0)("NUMMER").ToString
            End If
            tblRech = Nothing

            rc = True

            ' LoadDocuments passes False, so loading all tabs keeps the current tab selected.
            If bolChangePage Then Me.xtcPdfDocuments.SelectedTabPage = Me.xtpDocRechnung

            Me.ucDocRechnung.pvPdf.Refresh()
            Me.xtcPdfDocuments.EndUpdate()

        Else
            ' Without a document the viewer is emptied, so no earlier invoice stays on show.
            Me.ucDocRechnung.pvPdf.CloseDocument()
            Me.ucDocRechnung.docName = ""
        End If

        Return rc
    End Function

    Public Function LoadLieferschein(ByVal Id_Kopf As Integer) As Boolean
        Dim rc As Boolean = LoadLieferschein(Id_Kopf, True)
        Return rc
    End Function

    Private Function LoadLieferschein(ByVal Id_Kopf As Integer, ByVal bolChangePage As Boolean) As Boolean
        Dim rc As Boolean = False

        Dim objDOk As New LanreTo.C_Dok_File_Rech
        Dim bArrayData() As Byte = objDOk.GetLieferDokumentByte(Id_Kopf)

        If Not bArrayData Is Nothing Then
            Dim memoryStream As New IO.MemoryStream(bArrayData)
            Me.ucDocLieferschein.pvPdf.LoadDocument(memoryStream)

            ' Document Name
            Dim tblRech As DataTable = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & Id_Kopf)
            If tblRech.Rows.Count > 0 Then
                Me.ucDocLieferschein.docName = tblRech.Rows(0)("NUMMER").ToString
            End If
            tblRech = Nothing

            rc = True

            If bolChangePage Then Me.xtcPdfDocuments.SelectedTabPage = Me.xtpDocLieferschein

        Else
            Me.ucDocLieferschein.pvPdf.CloseDocument()
            Me.ucDocLieferschein.docName = ""
        End If

        Return rc
    End Function


    Public Function LoadStornoRechnung(ByVal Id_Kopf As Integer) As Boolean
        Dim rc As Boolean = LoadStornoRechnung(Id_Kopf, True)
        Return rc
    End Function

    ''' <summary>
    ''' Loads the Storno tab. When records reference Id_Kopf, this shows the cancellation document
    ''' of the lowest-ID one. When Id_Kopf is instead the first record referencing its StornoRef,
    ''' this shows the invoice document of StornoRef.
    ''' </summary>
    Private Function LoadStornoRechnung(ByVal Id_Kopf As Integer, ByVal bolChangePage As Boolean) As Boolean
        Dim rc As Boolean = False

        ' to read Storno document
        Dim Id_RechKopf_Storno As Integer = Id_Kopf

        '-----------------------------------------------------------------------------------
        ' Prüfen, ob anstelle des Stornobeleg das Rechnungsbeleg angezeigt werden soll:
        ' wenn vorhanden, als Document anzeigen
        '-----------------------------------------------------------------------------------
        ' dazu müssen folgende Bedingungen zutreffen:
        ' - Optionen: Anzeige des Belegs für Stornos aktiv
        ' - Vorhandene Stornorechnung (mit ID_RECH_KOPF_STORNO_REF)
        '-----------------------------------------------------------------------------------
        ' Default: Anzeige Storno
        ' dazu wird weiterhin die Rechnung oder die Storno abgelesen

        ' Prüfen, ob entsprechende Rechnung (mit ID_RECH_KOPF_STORNO_REF) vorhanden ist
        Dim bolShowRechnung As Boolean
        If (C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1) Then

            ' Prüfen, ob entsprechende Rechnung (mit ID_RECH_KOPF_STORNO_REF) vorhanden ist
            Dim tblRech As DataTable = C_Data.Table("SELECT ID FROM RECH_KOPF WHERE ID_RECH_KOPF_STORNO_REF = " & Id_Kopf & " ORDER BY ID")

            ' When a record references Id_Kopf, the else branch takes its ID. The ORDER BY makes
            ' that the lowest one.
            If (tblRech.Rows.Count = 0) Then

                ' Es ist keine Stornorechnung (die diese Rechnung storniere) vorhanden:
                ' Prüfen, ob Optionen es erlaubt, anstelle des Stornobelegs das Rechnungsbeleg 
                ' anzuzeigen (wird mit ID_RECH_KOPF_STORNO_REF gefunden, wenn vorhanden)
                ' es wird durch StornoRef geprüft, ob ein Beleg zu diesem Rechnung vorhanden oder nicht
                Dim tblStornoRef As DataTable = C_Data.Table("SELECT ID_RECH_KOPF_STORNO_REF FROM RECH_KOPF WHERE ID = " & Id_Kopf)
                If tblStornoRef.Rows.Count Then

                    If (tblStornoRef.Rows(0)(0).ToString <> "") Then

                        ' ist der vorhandener Beleg (StornoRef) Rechnung oder Storno?
                        ' es wird zusätzlich ein Beleg gefunden, und zwar die Stornorechnung vom StornoRef
                        ' 1. Fall: nur einen Beleg (StornoRef) -> Storno Beleg
                        ' 2. Fall 2 Belege (einer von StornoRef, der andere von ID): 
                        '            Storno Beleg vorhanden; Rechnungsbeleg anzuzeigen
                        Dim tblRechStornoRef As DataTable = C_Data.Table("SELECT ID,ID_RECH_KOPF_STORNO_REF FROM RECH_KOPF WHERE ID_RECH_KOPF_STORNO_REF = " & tblStornoRef.Rows(0)(0) & " ORDER BY ID")
                        If (tblRechStornoRef.Rows(0)("ID") = Id_Kopf) Then
                            ' From here on the invoice of the referenced record is read, not a
                            ' document of Id_Kopf.
                            Id_RechKopf_Storno = tblRechStornoRef.Rows(0)("ID_RECH_KOPF_STORNO_REF")
                            bolShowRechnung = True
                        End If
                        tblRechStornoRef = Nothing

                    End If

                End If
                tblStornoRef = Nothing

            Else

                ' Es ist eine Stornorechnung (die diese Rechnung storniere) vorhanden:
                ' Document: = StornoRef
                ' Id_RechKopf_Storno = gefundene Id_Kopf
                Id_RechKopf_Storno = tblRech.Rows(0)(0)

            End If

            tblRech = Nothing

        End If

        ' lesen DB
        Dim objDOk As New LanreTo.C_Dok_File_Rech
        Dim bArrayData() As Byte

        ' das Dokument Id_RechKopf_Storno wird anstelle von Id_Kopf gelesen
        If bolShowRechnung Then
            bArrayData = objDOk.GetRechDokumentByte(Id_RechKopf_Storno)
        Else
            bArrayData = objDOk.GetStornoDokumentByte(Id_RechKopf_Storno)
        End If

        If Not bArrayData Is Nothing Then
            Dim memoryStream As New IO.MemoryStream(bArrayData)
            Me.ucDocStorno.pvPdf.LoadDocument(memoryStream)

            ' Document Name
            Dim tblRech As DataTable = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & Id_Kopf)
            ' The name is always the number of Id_Kopf, even when the PDF belongs to another
            ' record.
            If tblRech.Rows.Count > 0 Then
                Me.ucDocStorno.docName = tblRech.Rows(0)("NUMMER")
            End If
            tblRech = Nothing

            rc = True

            If bolChangePage Then Me.xtcPdfDocuments.SelectedTabPage = Me.xtpDocStorno

        End If

        Return rc
    End Function

    ''' <summary>
    ''' An id of 0 loads nothing and returns False. The caller uses the result as the visibility of
    ''' the Document tab.
    ''' </summary>
    Private Function LoadDocument1(ByVal Id_Kopf As Integer) As Boolean
        Dim rc As Boolean = False
        If Id_Kopf Then
            ' es gibt ein Document eingetragen
            ' lesen DB
            Dim objDOk As New LanreTo.C_Dok_File_Rech
            Dim bArrayData() As Byte = objDOk.GetRechDokumentByte(Id_Kopf)
            If Not bArrayData Is Nothing Then
                Me.xtcPdfDocuments.BeginUpdate()
                Dim memoryStream As New IO.MemoryStream(bArrayData)
                Me.ucDocument.pvPdf.LoadDocument(memoryStream)

                ' Document Name
                Dim tblRech As DataTable = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & Id_Kopf)
                If tblRech.Rows.Count > 0 Then
                    Me.ucDocument.docName = tblRech.Rows(0)("NUMMER")
                End If
                tblRech = Nothing

                rc = True

                Me.ucDocument.pvPdf.Refresh()
                Me.xtcPdfDocuments.EndUpdate()
            End If

        End If

        Return rc
    End Function


    ''' <summary>
    ''' Only three ribbons are toggled. The ribbon of ucDocument keeps its state.
    ''' </summary>
    Public Sub ShowRibbonBar(ByVal bolValue As Boolean)

        ucDocRechnung.rcPdf.Visible = bolValue
        ucDocLieferschein.rcPdf.Visible = bolValue
        ucDocStorno.rcPdf.Visible = bolValue

        If (bolValue) Then

            ' The tab pages are matched by Name. The Document tab has no case here.
            Select Case xtcPdfDocuments.SelectedTabPage.Name
                Case xtpDocLieferschein.Name
                    ' Force update Layout: does not work
                    ucDocLieferschein.PerformLayout()
                Case xtpDocRechnung.Name
                    ' Force update Layout: does not work
                    ucDocRechnung.PerformLayout()
                Case xtpDocStorno.Name
                    ' Force update Layout: does not work
                    ucDocStorno.PerformLayout()
            End Select

        Else
            ' alle Ribbonbar nicht sichbar, kein Update nötig

        End If
    End Sub

    Private Sub ucRechDocuments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The Storno title is set after this call, so it is the last value written to that tab.
        C_Loc.LoadFormStrings(Me, True)

        ' set Tab Page DocStorno (nur bei vorhandene Storno sichtbar)
        If (Me.TextDocStorno <> "") Then Me.xtpDocStorno.Text = Me.TextDocStorno


    End Sub


End Class
