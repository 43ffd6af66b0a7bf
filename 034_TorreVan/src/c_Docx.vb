' Builds and edits Word .docx files with the Open XML SDK, holding one open WordprocessingDocument
' together with its main part and body. DocumentNew or DocumentOpen must run first to set these;
' body content then goes in through BodyAppend, which keeps the section properties last. Tables
' are assembled one at a time. TableNew starts the current table and fixes the default font size,
' the cell builders and Set* helpers create and decorate TableCell objects, and TableAddRow
' gathers them into rows. TableSave, TableSaveAsHeader or TableSaveAsFooter then place the table.
' VariableUpdate rewrites document variables and matching text, and DocumentSave writes and
' releases the package.
Option Explicit On
Imports DocumentFormat.OpenXml 'Diese Component beinhaltet die Klassen zur Bearbeitung vom docx Dokumente
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports System.Drawing
Imports DocumentFormat.OpenXml.Vml
Imports A = DocumentFormat.OpenXml.Drawing
Imports DW = DocumentFormat.OpenXml.Drawing.Wordprocessing
Imports PIC = DocumentFormat.OpenXml.Drawing.Pictures


''' <summary>
''' Holds the state of one document session: the package, its main part and body, the current table,
''' the header and footer flags and a picture counter, all shared by the methods below.
''' </summary>
Public Class C_Docx


    ''' <summary>
    ''' Describes one piece of cell text for CellText; each instance becomes one run per line of its
    ''' text, and the defaults mean plain, unbordered text at the table's font size.
    ''' </summary>
    Public Class sText
        Public Property Bold As Boolean = False
        Public Property Text As String = ""
        Public Property Underline As UnderlineValues = UnderlineValues.None
        ''' <summary>
        ''' Points; 0 means use the size given to TableNew, and CellText doubles the chosen value to
        ''' half-points.
        ''' </summary>
        Public Property FontSize As Integer = 0
        Public Property BorderTyp As BorderValues = BorderValues.None
        ''' <summary>
        ''' Points; CellText multiplies a non-zero value by 8 to get the eighths of a point a run
        ''' border uses, and 0 leaves the border size unset.
        ''' </summary>
        Public Property BorderSize As Integer = 0
        Public Property Superscript As Boolean = False
        Public Property Italic As Boolean = False

    End Class

    Private document As WordprocessingDocument
    Private mainDocumentPart As MainDocumentPart
    Private documentBody As Body
    ''' <summary>
    ''' The one table under construction: TableNew replaces it, TableAddRow, TableMargin and
    ''' TableLastRowHeight change it, and the save methods insert this same object, so it stays
    ''' reachable after saving until the next TableNew.
    ''' </summary>
    Private Actualtable As Table
    ''' <summary>
    ''' Point size set by TableNew and read later by CellText, CreateTableSeiteVon and
    ''' CellTextPicture1; before any TableNew it is 0, so cells that do not set their own size get a
    ''' font size of 0.
    ''' </summary>
    Private _TableFontSize As Integer
    ''' <summary>
    ''' Raised before each inline picture so every drawing made by this instance gets its own
    ''' non-zero DocProperties id; DocumentNew and DocumentOpen do not reset it.
    ''' </summary>
    Private _PictureId As UInteger

    ''' <summary>
    ''' Set once the footer part has been rebuilt in this session, so later footer tables and footer
    ''' pictures append to it instead of replacing it; DocumentNew and DocumentOpen clear it.
    ''' </summary>
    Private bolDocumentNewFooter As Boolean
    ''' <summary>
    ''' Same role for the header: set by DocumentNewHeader, cleared by DocumentNew and DocumentOpen.
    ''' </summary>
    Private bolDocumentNewHeader As Boolean

    ''' <summary>
    ''' Exposes the package itself; assigning it only swaps this reference, while mainDocumentPart
    ''' and documentBody still point into whatever DocumentNew or DocumentOpen loaded, so methods
    ''' using those fields keep writing there.
    ''' </summary>
    Property ObjDocument() As WordprocessingDocument
        Get
            Return document
        End Get
        Set(ByVal pValue As WordprocessingDocument)
            document = pValue
        End Set
    End Property
#Region "Cell"
    ''' <summary>
    ''' These six shortcuts each build a single-run cell, aligned and bold as their names say, and
    ''' vertically centered through CellText.
    ''' </summary>
    Function CellLeft(pText As String) As TableCell
        CellLeft = CellText(JustificationValues.Left, New sText() {New sText With {.Bold = False, .Text = pText}})
    End Function

    Function CellRight(pText As String) As TableCell
        CellRight = CellText(JustificationValues.Right, New sText() {New sText With {.Bold = False, .Text = pText}})
    End Function

    Function CellCenter(pText As String) As TableCell
        CellCenter = CellText(JustificationValues.Center, New sText() {New sText With {.Bold = False, .Text = pText}})
    End Function

    Function CellLeftBold(pText As String) As TableCell
        CellLeftBold = CellText(JustificationValues.Left, New sText() {New sText With {.Bold = True, .Text = pText}})
    End Function

    Function CellRightBold(pText As String) As TableCell
        CellRightBold = CellText(JustificationValues.Right, New sText() {New sText With {.Bold = True, .Text = pText}})
    End Function

    Function CellCenterBold(pText As String) As TableCell
        CellCenterBold = CellText(JustificationValues.Center, New sText() {New sText With {.Bold = True, .Text = pText}})
    End Function

    ''' <summary>
    ''' Walks only the cell's direct Paragraph children and their direct Run children, matched by
    ''' type name, and sets each run's size in half-points, e.g. 9 becomes 18. Each run must already
    ''' have RunProperties with a FontSize, as CellText runs do; runs nested in fields or hyperlinks
    ''' are not reached.
    ''' </summary>
    Function SetFontSize(pFontSize As Integer, pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "Paragraph" Then
                    With .ChildElements(I)
                        For j As Integer = 0 To .ChildElements.Count - 1
                            If .ChildElements(j).GetType().Name = "Run" Then
                                With CType(.ChildElements(j), Run)
                                    .RunProperties.FontSize.Val = pFontSize * 2
                                End With
                            End If
                        Next
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Same walk as SetFontSize; sets italic on every direct run, which needs RunProperties present
    ''' on each of them.
    ''' </summary>
    Function SetFontItalic(pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "Paragraph" Then
                    With .ChildElements(I)
                        For j As Integer = 0 To .ChildElements.Count - 1
                            If .ChildElements(j).GetType().Name = "Run" Then
                                With CType(.ChildElements(j), Run)
                                    .RunProperties.Italic = New Italic
                                End With
                            End If
                        Next
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Same walk again, giving each direct run a single underline.
    ''' </summary>
    Function SetFontUnderline(pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "Paragraph" Then
                    With .ChildElements(I)
                        For j As Integer = 0 To .ChildElements.Count - 1
                            If .ChildElements(j).GetType().Name = "Run" Then
                                With CType(.ChildElements(j), Run)
                                    ' A fresh Underline is created per run because an Open XML
                                    ' element can belong to only one parent.
                                    Dim tUnderline As New Underline
                                    tUnderline.Val = UnderlineValues.Single
                                    .RunProperties.Underline = tUnderline
                                End With
                            End If
                        Next
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Shorthand that centers the cell vertically and passes the sText pieces on unchanged.
    ''' </summary>
    Shadows Function CellText(pAligment As JustificationValues, ParamArray pText() As sText) As TableCell
        CellText = CellText(pAligment, TableVerticalAlignmentValues.Center, pText)
    End Function

    ''' <summary>
    ''' Builds a cell whose paragraphs hold one run per text line. Pieces without line feeds share
    ''' one paragraph that is added at the end; a piece with line feeds closes the current paragraph
    ''' after each of its lines. Trace for the pieces "a" and "x" &amp; vbLf &amp; "y": "a" opens
    ''' paragraph P1, "x" joins P1 and closes it, "y" opens and closes P2, so the cell holds P1 (a,
    ''' x) and P2 (y).
    ''' </summary>
    Shadows Function CellText(pAligment As JustificationValues, pVerticalAlignment As TableVerticalAlignmentValues, ParamArray pText() As sText) As TableCell
        Dim tmpTableCell As New TableCell
        Dim tmpTableCellProperties As New TableCellProperties
        ' Cell properties come first in the cell as the format requires; the Set* helpers later
        ' find them by type name and add to them.
        tmpTableCellProperties.Append(New OpenXmlElement() {New TableCellVerticalAlignment With {.Val = pVerticalAlignment}})
        tmpTableCell.Append(New OpenXmlElement() {tmpTableCellProperties})
        Dim tmpNewParagraph As New Paragraph
        Dim tmpNewParagraphProperties As New ParagraphProperties
        '-----------------------------------------
        Dim bolNewParagraph As Boolean = False
        For I As Integer = 0 To UBound(pText)
            Dim tmpTxtText As String = pText(I).Text
            Dim tmpTxtBold As Boolean = pText(I).Bold
            ' Whitespace-only pieces become one non-breaking space so the run keeps its height,
            ' and their underline is dropped; this clears Underline on the caller's sText object
            ' itself.
            If Trim(tmpTxtText) = "" Then
                If pText(I).Underline <> UnderlineValues.None Then pText(I).Underline = UnderlineValues.None
                tmpTxtText = ChrW(160) 'wenn kein oder nur Leerzeichen vorhanden, dann ein "no-break space" einsetzen
            Else
                ' Only the exact text m3/f is rewritten to its superscript-three form; all other
                ' text passes unchanged.
                If tmpTxtText = "m3/f" Then tmpTxtText = "m³/f"
            End If
            For Each tmpStringLine In Split(tmpTxtText, vbLf)
                ' Example: FontSize 0 with a TableNew size of 10 gives 20 half-points; FontSize 8
                ' gives 16 regardless of the table size.
                Dim tFontSize As Integer = IIf(pText(I).FontSize = 0, _TableFontSize, pText(I).FontSize) * 2 '2-fache, da 1. bei der Zuweisung im Style/Font mal 2 und
                '                                                                             2. einen halben Point als Zeilenabstand
                '-------------------------------------------------------------------------------------
                If Not bolNewParagraph Then
                    tmpNewParagraph = New Paragraph
                    tmpNewParagraphProperties = New ParagraphProperties
                    tmpNewParagraphProperties.Append(New OpenXmlElement() {New Justification With {.Val = pAligment}})

                    ' Run properties inside the paragraph properties size the paragraph mark,
                    ' keeping an otherwise empty line at the same height as the text.
                    Dim tmpRunProperties2 = New RunProperties
                    tmpRunProperties2.Append(New OpenXmlElement() {New FontSize With {.Val = tFontSize}})
                    tmpNewParagraphProperties.Append(New OpenXmlElement() {tmpRunProperties2})

                    tmpNewParagraph.Append(New OpenXmlElement() {tmpNewParagraphProperties})
                    bolNewParagraph = True
                End If

                Dim tmpRunProperty = New RunProperties
                '*** pText(I).Underline -> legt den Unterstrich und die Art dieses fest
                If pText(I).Underline <> UnderlineValues.None Then
                    ' The underline style is copied as given, so any UnderlineValues such as
                    ' Double works, not only Single.
                    tmpRunProperty.Underline = New Underline With {.Val = pText(I).Underline}
                End If

                If pText(I).Italic Then
                    tmpRunProperty.Italic = New Italic With {.Val = True}
                End If

                '*** pFontSize-> legt die Schriftgröße fest
                tmpRunProperty.Append(New OpenXmlElement() {New FontSize With {.Val = tFontSize}})

                '*** pBold -> legt die Schriftart fett fest
                If tmpTxtBold Then
                    tmpRunProperty.Append(New OpenXmlElement() {New Bold})
                Else
                    tmpRunProperty.Append(New OpenXmlElement() {})
                End If

                ' Superscript raises the run above the baseline; this is independent of the m3/f
                ' rewrite above.
                If pText(I).Superscript Then tmpRunProperty.Append(New OpenXmlElement() {New VerticalTextAlignment With {.Val = VerticalPositionValues.Superscript}})

                If pText(I).BorderTyp <> BorderValues.None Then
                    Dim tmpBorder As Border = New Border With {.Val = pText(I).BorderTyp}
                    ' Any non-zero BorderSize counts as True here; e.g. 2 points becomes 16
                    ' eighths of a point.
                    If pText(I).BorderSize Then
                        tmpBorder.Size = 8 * pText(I).BorderSize
                    End If
                    tmpRunProperty.Border = tmpBorder
                End If

                Dim tmpNewRun As New Run()
                tmpNewRun.Append(New OpenXmlElement() {tmpRunProperty})
                Dim tmpTex = New Text()
                ' Preserve keeps leading and trailing spaces of the line, which would otherwise be
                ' collapsed when the document is read.
                tmpTex.Space = SpaceProcessingModeValues.Preserve
                ' The control characters 2, 3 and 4 are removed from every line before it is
                ' written.
                tmpTex.Text = tmpStringLine.Replace(ChrW(2), "").Replace(ChrW(3), "").Replace(ChrW(4), "")
                tmpNewRun.Append(New OpenXmlElement() {tmpTex})

                ' A line that is exactly å gets the Symbol font for ASCII and high-ANSI
                ' characters; setting it after the run was built still works because the run holds
                ' this same RunProperties object.
                If tmpStringLine = "å" Then
                    tmpRunProperty.RunFonts = New RunFonts() With {.Ascii = "Symbol", .HighAnsi = "Symbol"}
                End If

                tmpNewParagraph.Append(New OpenXmlElement() {tmpNewRun})

                ' The piece is split again here: for a multi-line piece each line ends its
                ' paragraph, and bolNewParagraph False forces the next line or piece to open a new
                ' one.
                If UBound(Split(tmpTxtText, vbLf)) > 0 Then
                    tmpTableCell.Append(New OpenXmlElement() {tmpNewParagraph})
                    bolNewParagraph = False
                End If
            Next
        Next
        '----------------------------------------
        If bolNewParagraph Then tmpTableCell.Append(New OpenXmlElement() {tmpNewParagraph})

        CellText = tmpTableCell
    End Function

    ''' <summary>
    ''' Dispatches on the element's type name: a paragraph is searched directly, a table is walked
    ''' row by row and cell by cell, with tables nested in cells handled by recursion. Other element
    ''' types, such as content controls or section properties, are skipped.
    ''' </summary>
    Private Sub VariableUpdate_o(pObject As Object, pVarName As String, pValue As String)
        Select Case pObject.GetType().Name
            Case "Paragraph"
                VariableUpdate_p(pObject, pVarName, pValue)
            Case "Table"
                Dim wtables As Table = pObject
                For Each wTableRow As TableRow In wtables.Elements(Of TableRow)()
                    For Each wTableCell As TableCell In wTableRow.Elements(Of TableCell)()
                        For Each wParagraph As Paragraph In wTableCell.Elements(Of Paragraph)()
                            VariableUpdate_p(wParagraph, pVarName, pValue)
                        Next
                        For Each wTable As Table In wTableCell.Elements(Of Table)()
                            VariableUpdate_o(wTable, pVarName, pValue)
                        Next
                    Next
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Searches the runs and simple fields that are direct children of the paragraph. A run matches
    ''' when the paragraph text, compared case-insensitively, equals the variable name or contains
    ''' DOCVARIABLE with the name between spaces; every non-blank Text of a matching run then
    ''' receives the value.
    ''' </summary>
    Private Sub VariableUpdate_p(pParagraph As Paragraph, pVarName As String, pValue As String)
        For I As Integer = 0 To pParagraph.ChildElements.Count - 1
            Select Case pParagraph.ChildElements(I).GetType().Name
                Case "Run"
                    Dim tRun As Run = pParagraph.ChildElements(I)
                    ' Parent is the paragraph, so the test uses the text of all its runs together,
                    ' not only this run's text.
                    Dim tText As String = tRun.Parent.InnerText
                    If InStr(tText.ToUpper, "DOCVARIABLE") Then
                        ' The surrounding spaces stop partial matches: with name ABC, DOCVARIABLE
                        ' ABCD does not match while DOCVARIABLE ABC \* MERGEFORMAT does; a name at
                        ' the very end without a trailing space does not match either.
                        If InStr(tText.ToUpper, " " & pVarName.ToUpper & " ") Then
                            tText = pVarName
                        End If
                    End If
                    ' Setting tText to the name above lets this one comparison cover both the
                    ' field-code case and a paragraph whose whole text is the name.
                    If tText.ToUpper = pVarName.ToUpper Then
                        For J As Integer = 0 To tRun.ChildElements.Count - 1
                            If tRun.ChildElements(J).GetType().Name = "Text" Then
                                Dim tTxtText As Text
                                tTxtText = tRun.ChildElements(J)
                                ' Blank or whitespace-only Text elements keep their content; only
                                ' visible text is replaced.
                                If tTxtText.Text.Trim <> "" Then
                                    tTxtText.Text = pValue
                                End If
                            End If
                        Next
                    End If
                ' A simple field's instruction is tested the same way; on a match the text in the
                ' field's runs, which is the result shown until fields are updated, is replaced.
                Case "SimpleField"
                    Dim tRunF As SimpleField = pParagraph.ChildElements(I)
                    Dim tText As String = tRunF.Instruction.Value.ToUpper
                    If InStr(tText.ToUpper, "DOCVARIABLE") Then
                        If InStr(tText.ToUpper, " " & pVarName.ToUpper & " ") Then
                            tText = pVarName
                        End If
                    End If
                    '--- SimpleFields ersetzen
                    If tText.ToUpper = pVarName.ToUpper Then
                        For J As Integer = 0 To tRunF.ChildElements.Count - 1
                            If tRunF.ChildElements(J).GetType().Name = "Run" Then
                                With CType(tRunF.ChildElements(J), Run)
                                    For k As Integer = 0 To .ChildElements.Count - 1
                                        If .ChildElements(k).GetType().Name = "Text" Then
                                            Dim tTxtText As Text
                                            tTxtText = .ChildElements(k)
                                            If tTxtText.Text.Trim <> "" Then
                                                tTxtText.Text = pValue
                                            End If
                                        End If
                                    Next
                                End With
                            End If
                        Next
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Sets the value in order: the matching document variables in the settings part, then every
    ''' header, every footer and the body. Names compare case-insensitively. The settings part must
    ''' exist, as it does for blank documents from DocumentNew; in headers, footers and body only
    ''' top-level paragraphs and tables, plus tables nested in cells, are searched.
    ''' </summary>
    Sub VariableUpdate(pVarName As String, pValue As String)
        With document.MainDocumentPart
            'wird der Kommentar ausgewertet?
            For I As Integer = 0 To .DocumentSettingsPart.Settings.ChildElements.Count - 1
                If .DocumentSettingsPart.Settings.ChildElements(I).GetType().Name = "DocumentVariables" Then
                    Dim tmp As DocumentVariables = .DocumentSettingsPart.Settings.ChildElements(I)
                    For J As Integer = 0 To tmp.ChildElements.Count - 1
                        If tmp.ChildElements(J).GetType().Name = "DocumentVariable" Then
                            Dim tmpNode As DocumentVariable = tmp.ChildElements(J)
                            ' Only docVar elements whose name equals pVarName get a new Val; a
                            ' variable that is not present is not created.
                            If tmpNode.LocalName = "docVar" Then
                                If CType(tmpNode.Name, StringValue).ToString.ToUpper = pVarName.ToUpper Then
                                    tmpNode.Val.Value = pValue
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            'alle Header ersetzen
            For I As Integer = 0 To .HeaderParts.Count - 1
                ' ElementAtOrDefault(I) is used because the part collection is an enumeration
                ' without an indexer.
                For J As Integer = 0 To .HeaderParts.ElementAtOrDefault(I).Header.ChildElements.Count - 1
                    VariableUpdate_o(.HeaderParts.ElementAtOrDefault(I).Header.ChildElements(J), pVarName, pValue)
                Next
            Next

            'alle Footer ersetzen
            For I As Integer = 0 To .FooterParts.Count - 1
                For J As Integer = 0 To .FooterParts.ElementAtOrDefault(I).Footer.ChildElements.Count - 1
                    VariableUpdate_o(.FooterParts.ElementAtOrDefault(I).Footer.ChildElements(J), pVarName, pValue)
                Next
            Next

            '--- Body ersetzen
            For I As Integer = 0 To .Document.Body.Count - 1
                VariableUpdate_o(.Document.Body.ElementAtOrDefault(I), pVarName, pValue)
            Next
        End With
    End Sub
#End Region

#Region "Line"
    ''' <summary>
    ''' These body-line shortcuts take the size in points and choose alignment and bold; Justify
    ''' maps to full justification on both sides.
    ''' </summary>
    Sub LineLeft(pFontSize As Integer, pText As String)
        LineNew(JustificationValues.Left, pFontSize, False, pText)
    End Sub

    Sub LineLeftBold(pFontSize As Integer, pText As String)
        LineNew(JustificationValues.Left, pFontSize, True, pText)
    End Sub

    Sub LineCenter(pFontSize As Integer, pText As String)
        LineNew(JustificationValues.Center, pFontSize, False, pText)
    End Sub

    Sub LineCenterBold(pFontSize As Integer, pText As String)
        LineNew(JustificationValues.Center, pFontSize, True, pText)
    End Sub

    Sub LineJustify(pFontSize As Integer, pText As String)
        LineNew(JustificationValues.Both, pFontSize, False, pText)
    End Sub

    Sub LineJustifyBold(pFontSize As Integer, pText As String)
        LineNew(JustificationValues.Both, pFontSize, True, pText)
    End Sub

    ''' <summary>
    ''' Builds one paragraph with one run and appends it through BodyAppend, so it lands before the
    ''' section properties. The size in points becomes half-points, e.g. 12 gives 24. Unlike
    ''' CellText, line feeds are not split into paragraphs and the text is not marked to preserve
    ''' spaces.
    ''' </summary>
    Private Sub LineNew(pAligment As JustificationValues, pFontSize As Integer, pBold As Boolean, pText As String)
        '--- Überschrift: evt. zu grosse Leerzeichen
        If Trim(pText) = "" Then pText = ChrW(160) 'wenn kein oder nur Leerzeichen vorhanden, dann ein "no-break space" einsetzen
        '--- Font
        Dim tmpRunProperties1 = New RunProperties
        '*** pBold -> legt die Schriftart fett fest
        If pBold Then
            tmpRunProperties1.Append(New OpenXmlElement() {New Bold})
        Else
            tmpRunProperties1.Append(New OpenXmlElement() {})
        End If
        '--- Paragraph
        Dim tmpParagraphProperties As New ParagraphProperties
        '*** pAligment -> legt die Ausrichtung fest
        tmpParagraphProperties.Append(New OpenXmlElement() {New Justification With {.Val = pAligment}})
        '--- Size
        tmpRunProperties1.Append(New OpenXmlElement() {New FontSize With {.Val = pFontSize * 2}}) '2-fache, da 1. bei der Zuweisung im Style/Font mal 2 und 
        '                                                                                   2. einen halben Point als Zeilenabstand
        '--- Run
        Dim tmpRun As New Run
        tmpRun.Append(New OpenXmlElement() {tmpRunProperties1})
        tmpRun.Append(New OpenXmlElement() {New Text(pText)})
        '--- Paragraph
        Dim NewPara As New Paragraph
        NewPara.Append(New OpenXmlElement() {tmpParagraphProperties})
        NewPara.Append(New OpenXmlElement() {tmpRun})

        BodyAppend(NewPara)
    End Sub
#End Region

#Region "Document"
    ''' <summary>
    ''' Speichert das Document und schliesst es. Eine Fehler können über 'DocumentOpen' werden.
    ''' </summary>
    ''' <param name="pErrMessageByRef">Enthält die Fehlermeldung</param>
    ''' <returns>True ok, False Fehler</returns>
    Public Function DocumentSave(ByRef pErrMessageByRef As String) As Boolean
        ' Returns True when no document is open, since there is nothing to write.
        Dim tmpErfolg As Boolean = False
        pErrMessageByRef = ""
        If IsNothing(document) Then
            tmpErfolg = True
        Else
            Try
                ' Saves the main document part explicitly; disposing the package below, with the
                ' SDK's default auto-save, writes the remaining changed parts such as headers,
                ' footers, styles and images.
                document.MainDocumentPart.Document.Save()
                tmpErfolg = True
            Catch ex As Exception
                pErrMessageByRef = ex.Message
            End Try
            ' The package is disposed even after a failed save, so DocumentNew or DocumentOpen
            ' must run again before the class is used further.
            document.Dispose()
        End If

        Return tmpErfolg
    End Function

    ''' <summary>
    ''' Creates pFileName either as a copy of pWordTemplate or as a blank A4 portrait document and
    ''' leaves document, mainDocumentPart and documentBody ready for the table and line methods. Any
    ''' exception is caught and returned as its message with False.
    ''' </summary>
    Function DocumentNew(pWordTemplate As String, pFileName As String, ByRef pErrMessageByRef As String) As Boolean
        bolDocumentNewFooter = False
        bolDocumentNewHeader = False
        Try
            '--- Falls Dokument schon vorhanden ist löschen
            If IO.File.Exists(pFileName) Then My.Computer.FileSystem.DeleteFile(pFileName)
            documentBody = New Body
            If pWordTemplate <> "" Then 'Dokument auf Grund einer Vorlage erstellen
                'docx-Vorlage in docx neu kopieren, damit nachher über die klasse WordProcessing... möglich ist
                My.Computer.FileSystem.CopyFile(pWordTemplate, pFileName, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)

                Dim Fi As New IO.FileInfo(pFileName)
                ' A read-only attribute copied from the template would make the editable open
                ' below fail, so it is cleared first.
                If Fi.IsReadOnly = True Then
                    Fi.IsReadOnly = False
                    Fi.Refresh()
                End If

                document = WordprocessingDocument.Open(pFileName, True)
                '--- Document-Typ ändern, nicht sehr einfachste Lösung gefunden.
                If document.DocumentType = WordprocessingDocumentType.Template Then
                    document.ChangeDocumentType(WordprocessingDocumentType.Document)
                End If

                mainDocumentPart = document.MainDocumentPart
                ' A template without a body gets the fresh empty Body; otherwise the template's
                ' own body is reused and new content goes in before its section properties.
                If mainDocumentPart.Document.Body Is Nothing Then
                    mainDocumentPart.Document.Append(New OpenXmlElement() {documentBody})
                Else
                    documentBody = mainDocumentPart.Document.Body
                End If
            Else 'Leeres Dokument erstellen
                document = WordprocessingDocument.Create(pFileName, WordprocessingDocumentType.Document)
                mainDocumentPart = document.AddMainDocumentPart()
                mainDocumentPart.Document = New Document()
                ' The blank document gets its own styles part with an Arial default paragraph
                ' style, which StyleFont and StyleSpacingBetweenLines can change later.
                StyleCreate("Arial")

                mainDocumentPart.Document.Append(New OpenXmlElement() {documentBody})

                '--- Neues leeres Dokument zuweisen
                Dim tmpPageSize As New PageSize With {.Orient = PageOrientationValues.Portrait, .Height = 16838, .Width = 11906}
                Dim tmpSectionProperties As New SectionProperties
                tmpSectionProperties.Append(New OpenXmlElement() {tmpPageSize})
                ' documentBody and Document.Body are the same object here, so the section
                ' properties become the body's last child and BodyAppend inserts content in front
                ' of them.
                document.MainDocumentPart.Document.Body.Append(New OpenXmlElement() {tmpSectionProperties})

                '--- Für die Erstellung des Page-Wasserzeichen notwendig (spez. Fall)
                document.MainDocumentPart.AddNewPart(Of DocumentSettingsPart)()
                ' An empty Settings root also lets VariableUpdate read DocumentSettingsPart on a
                ' blank document.
                document.MainDocumentPart.DocumentSettingsPart.Settings = New Settings
            End If

            pErrMessageByRef = ""
            Return True
        Catch ex As Exception
            pErrMessageByRef = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens an existing file for editing and clears the header and footer flags, so the first
    ''' header or footer table of this session replaces that part's content.
    ''' </summary>
    Function DocumentOpen(pFileName As String, ByRef pMssgByRef As String) As Boolean
        bolDocumentNewFooter = False
        bolDocumentNewHeader = False
        Try
            Dim Fi As New IO.FileInfo(pFileName)
            If Fi.IsReadOnly = True Then
                Fi.IsReadOnly = False
                Fi.Refresh()
            End If

            document = WordprocessingDocument.Open(pFileName, True)
            mainDocumentPart = document.MainDocumentPart
            ' The body is taken as the document's last child element; if that child is not a Body
            ' the conversion throws and the method returns False with the message.
            documentBody = mainDocumentPart.Document.ChildElements(mainDocumentPart.Document.ChildElements.Count - 1)
            pMssgByRef = ""
            Return True
        Catch ex As Exception
            pMssgByRef = ex.Message
            Return False
        End Try
    End Function

    Private Sub StyleCreate(pFontName As String)
        Dim tStyle As New Style
        tStyle.Type = StyleValues.Paragraph
        tStyle.StyleId = "DefaultStyle"
        tStyle.CustomStyle = True
        tStyle.Default = True

        With tStyle
            .StyleParagraphProperties = New StyleParagraphProperties
            With .StyleParagraphProperties
                .SpacingBetweenLines = New SpacingBetweenLines With {.After = "0", .Line = "240"}
            End With

            Dim tStyleRunProperties As New StyleRunProperties
            tStyleRunProperties.Append(New OpenXmlElement() {New RunFonts With {.Ascii = pFontName, .HighAnsi = pFontName}})

            .Append(New OpenXmlElement() {tStyleRunProperties})
        End With

        Dim stylePart As StyleDefinitionsPart = document.MainDocumentPart.StyleDefinitionsPart
        ' A new styles part is added and an empty Styles root is saved into it, so
        ' stylePart.Styles exists before the style is appended.
        stylePart = document.MainDocumentPart.AddNewPart(Of StyleDefinitionsPart)()
        Dim root As New Styles()
        root.Save(stylePart)
        stylePart.Styles.Append(New OpenXmlElement() {tStyle})
    End Sub

    ''' <summary>
    ''' Changes the default font only when the first child of the styles root is a Style with id
    ''' DefaultStyle, as StyleCreate leaves it for blank documents; that style must carry RunFonts
    ''' in its run properties.
    ''' </summary>
    Sub StyleFont(pFontName As String)
        If document.MainDocumentPart.StyleDefinitionsPart.Styles.Count > 0 Then
            Dim tStyle As Style = document.MainDocumentPart.StyleDefinitionsPart.Styles.ElementAtOrDefault(0)
            If tStyle.StyleId = "DefaultStyle" Then
                tStyle.StyleRunProperties.RunFonts.Ascii = pFontName
                tStyle.StyleRunProperties.RunFonts.HighAnsi = pFontName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets an exact line height of pPoint points, stored in twips: 12 gives 240. The same
    ''' DefaultStyle precondition as StyleFont applies.
    ''' </summary>
    Sub StyleSpacingBetweenLines(pPoint As Integer)
        If document.MainDocumentPart.StyleDefinitionsPart.Styles.Count > 0 Then
            Dim tStyle As Style = document.MainDocumentPart.StyleDefinitionsPart.Styles.ElementAtOrDefault(0)
            If tStyle.StyleId = "DefaultStyle" Then
                tStyle.StyleParagraphProperties.SpacingBetweenLines.Line.Value = 20 * pPoint
                tStyle.StyleParagraphProperties.SpacingBetweenLines.LineRule = LineSpacingRuleValues.Exact
            End If
        End If
    End Sub
#End Region

#Region "Table"

    ''' <summary>
    ''' erzeugt referenz auf die Klasse WordProcessingDocument.Table
    ''' </summary>
    ''' <param name="pFontSize">wird für alle nachfolgenden Definitionen als "DefaultWert" interpretiert</param>
    Sub TableNew(pFontSize As Integer, pBorderWeight As Integer, pTableWidth As Integer)
        ' Starts a table whose percentage width is laid out automatically, without a fixed layout.
        TableNew(pFontSize, pBorderWeight, pTableWidth, False)
    End Sub
    ''' <summary>
    ''' erzeugt referenz auf die Klasse WordProcessingDocument.Table
    ''' </summary>
    ''' <param name="pFontSize">wird für alle nachfolgenden Definitionen als "DefaultWert" interpretiert</param>
    ''' <param name="pTableLayoutValuesFixed">True, wenn die Zellinhalte die Zellenbreite bestimmen; Defaul=False</param>
    Sub TableNew(pFontSize As Integer, pBorderWeight As Integer, pTableWidth As Integer, pTableLayoutValuesFixed As Boolean)
        Dim tmpTableProperties As New TableProperties() ' set the table width
        Dim tmpTableWidth As New TableWidth
        Dim tmpTableBorders As New TableBorders
        Dim tTopBorder As TopBorder
        Dim tBottomBorder As BottomBorder
        Dim tLeftBorder As LeftBorder
        Dim tRightBorder As RightBorder
        Dim tInsideHorizontalBorder As InsideHorizontalBorder
        Dim tInsideVerticalBorder As InsideVerticalBorder

        _TableFontSize = pFontSize
        If pTableWidth = -1 Then 'Inhalt Seitenbreite
            tmpTableWidth.Type = TableWidthUnitValues.Auto
            tmpTableWidth.Width = 0
            tmpTableProperties.TableLayout = New TableLayout() With {.Type = TableLayoutValues.Fixed}
        ElseIf pTableWidth = 0 Then 'Inhalt
            tmpTableWidth.Type = TableWidthUnitValues.Auto
            tmpTableWidth.Width = 0
        Else
            ' Percent widths are stored in fiftieths of a percent: 50 gives 2500, 100 gives 5000.
            tmpTableWidth.Width = (5000 * pTableWidth) / 100 'Prozent
            tmpTableWidth.Type = TableWidthUnitValues.Pct    'Umrechnung: Standard 10%=500
            If pTableLayoutValuesFixed Then
                tmpTableProperties.TableLayout = New TableLayout() With {.Type = TableLayoutValues.Fixed}
            End If
        End If
        '--- Setting outside border
        tTopBorder = New TopBorder
        ' Border size is in eighths of a point, so weight 4 gives 20, a 2.5 pt line; weight 0
        ' turns off all six borders and gives size 0.
        If pBorderWeight = 0 Then
            tTopBorder.Val = BorderValues.None
        Else
            tTopBorder.Val = BorderValues.Single
        End If
        tTopBorder.Size = pBorderWeight * 5
        tmpTableBorders.Append(tTopBorder)

        tBottomBorder = New BottomBorder
        If pBorderWeight = 0 Then
            tBottomBorder.Val = BorderValues.None
        Else
            tBottomBorder.Val = BorderValues.Single
        End If
        tBottomBorder.Size = pBorderWeight * 5
        tmpTableBorders.Append(tBottomBorder)

        tLeftBorder = New LeftBorder
        If pBorderWeight = 0 Then
            tLeftBorder.Val = BorderValues.None
        Else
            tLeftBorder.Val = BorderValues.Single
        End If
        tLeftBorder.Size = pBorderWeight * 5
        tmpTableBorders.Append(tLeftBorder)

        tRightBorder = New RightBorder
        If pBorderWeight = 0 Then
            tRightBorder.Val = BorderValues.None
        Else
            tRightBorder.Val = BorderValues.Single
        End If
        tRightBorder.Size = pBorderWeight * 5
        tmpTableBorders.Append(tRightBorder)

        '--- Setting inside border
        tInsideHorizontalBorder = New InsideHorizontalBorder
        ' Inside borders are the lines between rows and between columns, drawn with the same
        ' weight as the frame.
        If pBorderWeight = 0 Then
            tInsideHorizontalBorder.Val = BorderValues.None
        Else
            tInsideHorizontalBorder.Val = BorderValues.Single
        End If
        tInsideHorizontalBorder.Size = pBorderWeight * 5
        tmpTableBorders.Append(tInsideHorizontalBorder)

        tInsideVerticalBorder = New InsideVerticalBorder
        If pBorderWeight = 0 Then
            tInsideVerticalBorder.Val = BorderValues.None
        Else
            tInsideVerticalBorder.Val = BorderValues.Single
        End If
        tInsideVerticalBorder.Size = pBorderWeight * 5
        tmpTableBorders.Append(tInsideVerticalBorder)

        ' Width comes before borders in the table properties; the default cell margin set next is
        ' 0 at top and bottom and 68 twips, about 0.12 cm, left and right, and TableMargin can
        ' replace it.
        tmpTableProperties.Append(New OpenXmlElement() {tmpTableWidth})
        tmpTableProperties.Append(New OpenXmlElement() {tmpTableBorders})

        ' Declare table margin.
        tmpTableProperties.TableCellMarginDefault = New TableCellMarginDefault() With {
                .TopMargin = New TopMargin() With {.Type = TableWidthUnitValues.Pct, .Width = 0},
                .BottomMargin = New BottomMargin() With {.Type = TableWidthUnitValues.Pct, .Width = 0},
                .TableCellLeftMargin = New TableCellLeftMargin() With {.Type = TableWidthValues.Dxa, .Width = CType(68S, Int16Value)},
                .TableCellRightMargin = New TableCellRightMargin() With {.Type = TableWidthValues.Dxa, .Width = CType(68S, Int16Value)}
            }

        ' The properties element is the table's first child; rows follow through TableAddRow.
        Actualtable = New Table()
        Actualtable.Append(New OpenXmlElement() {tmpTableProperties})
    End Sub


    ''' <summary>
    ''' Inserts the current table into the body before the section properties; call TableNew before
    ''' building the next table, since Actualtable still refers to the inserted one.
    ''' </summary>
    Sub TableSave()
        BodyAppend(Actualtable)
    End Sub

    ''' <summary>
    ''' Prepares the first header part for new content. When the document has no header part yet it
    ''' adds one and points every body-level section at it; in every case it then saves an empty
    ''' Header into the first header part, which discards that part's existing content.
    ''' </summary>
    Private Sub DocumentNewHeader()
        bolDocumentNewHeader = True

        '--- ist noch keine Referenz vorhanden, dann zuerst eine erstellen
        If mainDocumentPart.HeaderParts.FirstOrDefault Is Nothing Then
            mainDocumentPart.DeleteParts(mainDocumentPart.HeaderParts)
            Dim headerPartId As String = mainDocumentPart.GetIdOfPart(mainDocumentPart.AddNewPart(Of HeaderPart)())

            For Each sectPr As SectionProperties In mainDocumentPart.Document.Body.Elements(Of SectionProperties)()
                sectPr.RemoveAllChildren(Of HeaderReference)()
                Dim headerReference As HeaderReference = New HeaderReference() With {.Id = headerPartId}
                ' PrependChild puts the header reference at the start of the section properties,
                ' where the schema places references.
                sectPr.PrependChild(Of HeaderReference)(headerReference)
            Next
        End If

        Dim tHeader As New Header
        tHeader.Save(mainDocumentPart.HeaderParts.FirstOrDefault())
    End Sub

    ''' <summary>
    ''' The first call in a session clears the first header part through DocumentNewHeader; later
    ''' calls append further tables below the earlier ones.
    ''' </summary>
    Sub TableSaveAsHeader()
        If Not bolDocumentNewHeader Then DocumentNewHeader()
        '--- Tabelle ins Header hinzufügen
        mainDocumentPart.HeaderParts.ElementAtOrDefault(0).Header.Append(New OpenXmlElement() {Actualtable})
    End Sub

    ''' <summary>
    ''' The first call in a session replaces all footers with one new empty footer; later calls
    ''' append further tables to it.
    ''' </summary>
    Sub TableSaveAsFooter()
        If Not bolDocumentNewFooter Then DocumentNewFooter()
        '--- Tabelle ins Footer hinzufügen
        mainDocumentPart.FooterParts.ElementAtOrDefault(0).Footer.Append(New OpenXmlElement() {Actualtable})
    End Sub

    ''' <summary>
    ''' Deletes every footer part and adds one new empty footer, referenced from each body-level
    ''' section, whose page numbering is also restarted at 1. Sections defined inside paragraphs are
    ''' not visited.
    ''' </summary>
    Private Sub DocumentNewFooter()
        bolDocumentNewFooter = True
        mainDocumentPart.DeleteParts(mainDocumentPart.FooterParts)
        Dim footerPartId As String = mainDocumentPart.GetIdOfPart(mainDocumentPart.AddNewPart(Of FooterPart)())
        For Each sectPr In mainDocumentPart.Document.Body.Elements(Of SectionProperties)()
            sectPr.RemoveAllChildren(Of FooterReference)()
            sectPr.PrependChild(Of FooterReference)(New FooterReference() With {.Id = footerPartId})
            SectionPageNumberRestart(sectPr) 'Seitennummern beginnen wieder von 1
        Next
        Dim tFooter As New Footer
        tFooter.Save(mainDocumentPart.FooterParts.FirstOrDefault())
    End Sub

    ''' <summary>
    ''' Finds or creates the section's page number settings and makes numbering start at 1.
    ''' </summary>
    Private Shared Sub SectionPageNumberRestart(pSectPr As SectionProperties)
        Dim tPageNumberType As PageNumberType = pSectPr.GetFirstChild(Of PageNumberType)()
        If tPageNumberType Is Nothing Then
            tPageNumberType = New PageNumberType
            ' pgNumType comes before these section elements in the schema order.
            Dim tNext As OpenXmlElement = pSectPr.ChildElements.FirstOrDefault(Function(e) TypeOf e Is Columns OrElse TypeOf e Is FormProtection OrElse TypeOf e Is VerticalTextAlignmentOnPage OrElse TypeOf e Is NoEndnote OrElse TypeOf e Is TitlePage OrElse TypeOf e Is TextDirection OrElse TypeOf e Is BiDi OrElse TypeOf e Is GutterOnRight OrElse TypeOf e Is DocGrid OrElse TypeOf e Is PrinterSettingsReference OrElse TypeOf e Is SectionPropertiesChange)
            ' When none of the later elements is present, the new element is simply appended at
            ' the end.
            If tNext Is Nothing Then
                pSectPr.Append(New OpenXmlElement() {tPageNumberType})
            Else
                pSectPr.InsertBefore(tPageNumberType, tNext)
            End If
        End If
        ' An existing PageNumberType keeps its format and other attributes; only Start changes.
        tPageNumberType.Start = 1
    End Sub

    ''' <summary>
    ''' in eine neue Document fügen, ob und wie viele genügend Tabellenspalten vorhanden sind ist zu testen
    ''' </summary>
    ''' <param name="pPA">Gruppe aus OpenXmlElement, wobei in der Tabellenzelle ein Paragraph, eine Tabelle oder eine Grafik sein kann</param>
    Overloads Sub TableAddRow(ParamArray pPA() As OpenXmlElement)
        ' Adds a plain row: not bold, not repeated as a header row, no keep-with-next; the created
        ' row is not returned.
        TableAddRow(False, False, False, pPA)
    End Sub

    ''' <summary>
    ''' in eine neue Document fügen, ob und wie viele genügend Tabellenspalten vorhanden sind ist zu testen
    ''' </summary>
    ''' <param name="pBold">Setzt die Zeichen hier fett.</param>
    ''' <param name="pTableHeader">Tabelle als Kopfteil über die Folgeseiten wiederholen (Default = False)</param>
    ''' <param name="pPA">Gruppe aus OpenXmlElement, wobei in der Tabellenzelle ein Paragraph, eine Tabelle oder eine Grafik sein kann</param>
    Overloads Function TableAddRow(pBold As Boolean, pTableHeader As Boolean, pKeepNext As Boolean, ParamArray pPA() As OpenXmlElement) As TableRow
        Dim tmpTableRow As New TableRow

        Dim tmpTableRowProperties As New TableRowProperties
        tmpTableRowProperties.Append(New OpenXmlElement() {New CantSplit})
        If pTableHeader Then
            tmpTableRowProperties.Append(New OpenXmlElement() {New TableHeader})
        End If
        tmpTableRow.Append(New OpenXmlElement() {tmpTableRowProperties})

        ' For bold or keep-with-next only the direct Paragraph children of each element and their
        ' direct runs are changed; runs must carry RunProperties, as CellText runs do, while
        ' paragraphs without properties get no KeepNext.
        If pKeepNext Or pBold Then
            For II As Integer = 0 To UBound(pPA)
                With pPA(II)
                    For J As Integer = 0 To .ChildElements.Count - 1
                        If .ChildElements(J).GetType().Name = "Paragraph" Then
                            With CType(.ChildElements(J), Paragraph)
                                If pKeepNext Then
                                    If Not .ParagraphProperties Is Nothing Then .ParagraphProperties.KeepNext = New KeepNext 'ersten Teil des Absatzes nicht auf die nächste Seite schieben
                                End If
                                For K As Integer = 0 To .ChildElements.Count - 1
                                    If .ChildElements(K).GetType().Name = "Run" Then
                                        If pBold Then CType(.ChildElements(K), Run).RunProperties.Bold = New Bold
                                    End If
                                Next
                            End With
                        End If
                    Next
                End With
            Next
        End If

        ' The elements are appended in the order given, so the first becomes the leftmost cell.
        tmpTableRow.Append(pPA)
        Actualtable.Append(New OpenXmlElement() {tmpTableRow})

        TableAddRow = tmpTableRow
    End Function

    ''' <summary>
    ''' Removes CantSplit so the row may break across pages; a row without properties is left as it
    ''' is.
    ''' </summary>
    Sub TableRowRemoveSplit(ByRef pTableRow As TableRow)
        Dim tRowProperties As TableRowProperties = pTableRow.TableRowProperties
        If tRowProperties Is Nothing Then Exit Sub
        ' Walks backwards because removing an element shifts the indexes of those after it.
        For I As Integer = tRowProperties.ChildElements.Count - 1 To 0 Step -1
            If tRowProperties.ChildElements(I).GetType.Name = "CantSplit" Then
                tRowProperties.ChildElements(I).Remove()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fixes the height of the row added last, so Actualtable's last child must be a TableRow, i.e.
    ''' call this after TableAddRow. Centimetres become twips: 0.8 cm gives 453.5, rounded by the
    ''' Integer conversion to 454, and the Exact rule keeps the row at that height.
    ''' </summary>
    Sub TableLastRowHeight(pHeightofRowInCm As Double)
        Dim tmpHeight As New TableRowHeight With {.HeightType = HeightRuleValues.Exact, .Val = dxa(pHeightofRowInCm)}
        CType(Actualtable.LastChild, TableRow).TableRowProperties.Append(New OpenXmlElement() {tmpHeight})
    End Sub

    ''' <summary>
    ''' Appends a rotated text watermark to every existing header part as a content control in the
    ''' Watermarks building-block gallery, holding a VML text-path shape whose text is pText;
    ''' pOpacity goes unchanged into the shape's fill. With no header part it only shows a message
    ''' box and changes nothing.
    ''' </summary>
    Sub WaterMarkAdd(pText As String, pOpacity As String)
        If document.MainDocumentPart.HeaderParts.Count = 0 Then 'OpenXML kann kein Wasserzeichen in ein leeres Headerpart generieren,
            MsgBox("Im Dokument kann kein Wasserzeichen generiert werden, da die Vorlage für den Kopfteil leer ist!", MsgBoxStyle.Information)
        Else
            For Each thead As HeaderPart In document.MainDocumentPart.HeaderParts
                ' All elements are built anew on each pass because each header needs its own
                ' copies; an element cannot be shared between parents.
                Dim tPara As New SdtBlock()
                Dim tpProps As New SdtProperties()
                Dim tID As New SdtId()
                tID.Val = 87908844
                Dim tContentObject = New SdtContentDocPartObject()
                Dim tGallery As New DocPartGallery()
                tGallery.Val = "Watermarks"
                Dim tUnique As New DocPartUnique()
                tContentObject.Append(New OpenXmlElement() {tGallery})
                tContentObject.Append(New OpenXmlElement() {tUnique})
                tpProps.Append(New OpenXmlElement() {tID})
                tpProps.Append(New OpenXmlElement() {tContentObject})
                Dim tContent As New SdtContentBlock()
                Dim tP As New Paragraph() With {.RsidParagraphAddition = "00656E18",
                                               .RsidRunAdditionDefault = "00656E18"}
                Dim tpProps2 As New ParagraphProperties()
                Dim tStyle As New ParagraphStyleId()
                tStyle.Val = "Header"
                tpProps2.Append(New OpenXmlElement() {tStyle})
                Dim tSize As New FontSize()
                ' 2 half-points make the anchoring paragraph 1 pt high so it adds almost no height
                ' to the header.
                tSize.Val = 2
                Dim trProps As New RunProperties()
                trProps.FontSize = tSize
                tpProps2.Append(New OpenXmlElement() {trProps})
                Dim tR As New Run()
                Dim trProps2 As New RunProperties()
                Dim tNoProof As New NoProof()
                Dim tLanguages As New Languages
                tLanguages.EastAsia = "zh-TW"
                trProps2.Append(New OpenXmlElement() {tNoProof})
                trProps2.Append(New OpenXmlElement() {tLanguages})
                Dim tPicture As New Picture()
                ' The shape type defines the text-path geometry that the shape below refers to
                ' through its Type attribute; its formulas, path, handles and lock are fixed
                ' values that belong together.
                Dim tShapetype As New Vml.Shapetype
                tShapetype.Id = "_x0000_t136"
                tShapetype.CoordinateSize = "21600,21600"
                tShapetype.OptionalNumber = 136
                tShapetype.Adjustment = "10800"
                tShapetype.EdgePath = "m@7,l@8,m@5,21600l@6,21600e"
                Dim tFormulas As New Vml.Formulas
                Dim tFormula1 As New Vml.Formula With {.Equation = "sum #0 0 10800"}
                Dim tFormula2 As New Vml.Formula With {.Equation = "prod #0 2 1"}
                Dim tFormula3 As New Vml.Formula With {.Equation = "sum 21600 0 @1"}
                Dim tFormula4 As New Vml.Formula With {.Equation = "sum 0 0 @2"}
                Dim tFormula5 As New Vml.Formula With {.Equation = "sum 21600 0 @3"}
                Dim tFormula6 As New Vml.Formula With {.Equation = "if @0 @3 0"}
                Dim tFormula7 As New Vml.Formula With {.Equation = "if @0 21600 @1"}
                Dim tFormula8 As New Vml.Formula With {.Equation = "if @0 0 @2"}
                Dim tFormula9 As New Vml.Formula With {.Equation = "if @0 @4 21600"}
                Dim tFormula10 As New Vml.Formula With {.Equation = "mid @5 @6"}
                Dim tFormula11 As New Vml.Formula With {.Equation = "mid @8 @5"}
                Dim tFormula12 As New Vml.Formula With {.Equation = "mid @7 @8"}
                Dim tFormula13 As New Vml.Formula With {.Equation = "mid @6 @7"}
                Dim tFormula14 As New Vml.Formula With {.Equation = "sum @6 0 @5"}
                tFormulas.Append(New OpenXmlElement() {tFormula1})
                tFormulas.Append(New OpenXmlElement() {tFormula2})
                tFormulas.Append(New OpenXmlElement() {tFormula3})
                tFormulas.Append(New OpenXmlElement() {tFormula4})
                tFormulas.Append(New OpenXmlElement() {tFormula5})
                tFormulas.Append(New OpenXmlElement() {tFormula6})
                tFormulas.Append(New OpenXmlElement() {tFormula7})
                tFormulas.Append(New OpenXmlElement() {tFormula8})
                tFormulas.Append(New OpenXmlElement() {tFormula9})
                tFormulas.Append(New OpenXmlElement() {tFormula10})
                tFormulas.Append(New OpenXmlElement() {tFormula11})
                tFormulas.Append(New OpenXmlElement() {tFormula12})
                tFormulas.Append(New OpenXmlElement() {tFormula13})
                tFormulas.Append(New OpenXmlElement() {tFormula14})
                Dim tPath As New Vml.Path() With {.AllowTextPath = True,
                    .ConnectionPointType = Vml.Office.ConnectValues.Custom,
                    .ConnectionPoints = "@9,0;@10,10800;@11,21600;@12,10800",
                    .ConnectAngles = "270,180,90,0"}
                Dim ttextPath As New Vml.TextPath() With {.[On] = True, .FitShape = True}
                Dim tShapeHandles As New Vml.ShapeHandles()
                Dim tShapeHandle As New Vml.ShapeHandle() With {.Position = "#0,bottomRight",
                    .XRange = "6629,14971"}
                tShapeHandles.Append(New OpenXmlElement() {tShapeHandle})
                Dim tLock As New Vml.Office.Lock() With {.Extension = Vml.ExtensionHandlingBehaviorValues.Edit,
                    .TextLock = True,
                    .ShapeType = True}
                tShapetype.Append(New OpenXmlElement() {tFormulas})
                tShapetype.Append(New OpenXmlElement() {tPath})
                tShapetype.Append(New OpenXmlElement() {ttextPath})
                tShapetype.Append(New OpenXmlElement() {tShapeHandles})
                tShapetype.Append(New OpenXmlElement() {tLock})
                ' The style positions the shape absolutely, centered on the margins, rotated by
                ' 315 degrees, and behind the text through the negative z-index.
                Dim tShape1 As New Vml.Shape() With {.Id = "PowerPlusWaterMarkObject357476642",
                    .Style = "position:absolute;left:0;text-align:left;margin-left:0;margin-top:0;width:" & "527.85pt;height:131.95pt;rotation:315;z-index:-251656192;mso-position-horizontal:" & "center;mso-position-horizontal-relative:margin;mso-position-vertical:center;mso-position-" & "vertical-relative:margin",
                    .OptionalString = "_x0000_s2049",
                    .AllowInCell = False,
                    .FillColor = "silver",
                    .Stroked = False,
                    .Type = "#_x0000_t136"}
                Dim tFill1 As New Vml.Fill() With {.Opacity = pOpacity}
                ' The 1 pt font size works with FitShape on the shape type's text path, which
                ' stretches the text to the shape's 527.85 by 131.95 pt box.
                Dim tTextPath1 As New Vml.TextPath() With {.Style = "font-family:""Calibri"";font-size:1pt",
                    .[String] = pText}
                Dim tTextwrap1 As New Vml.Wordprocessing.TextWrap() With {.AnchorX = Vml.Wordprocessing.HorizontalAnchorValues.Margin,
                    .AnchorY = Vml.Wordprocessing.VerticalAnchorValues.Margin}
                tShape1.Append(New OpenXmlElement() {tFill1})
                tShape1.Append(New OpenXmlElement() {tTextPath1})
                tShape1.Append(New OpenXmlElement() {tTextwrap1})
                tPicture.Append(New OpenXmlElement() {tShapetype})
                tPicture.Append(New OpenXmlElement() {tShape1})
                tR.Append(New OpenXmlElement() {trProps2})
                tR.Append(New OpenXmlElement() {tPicture})
                tP.Append(New OpenXmlElement() {tpProps2})
                tP.Append(New OpenXmlElement() {tR})
                tContent.Append(New OpenXmlElement() {tP})
                tPara.Append(New OpenXmlElement() {tpProps})
                tPara.Append(New OpenXmlElement() {tContent})
                ' Appended after the header's existing content, so each call adds another
                ' watermark.
                thead.Header.Append(New OpenXmlElement() {tPara})
            Next
        End If
    End Sub
#End Region

#Region "TableCell"
    ''' <summary>
    ''' Adds a shading element to the cell properties: Grey and Olive choose fixed fill colors, and
    ''' any other name leaves the fill unset while the shading element is still added.
    ''' </summary>
    Function SetColor(pColorName As String, pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        Dim tShading As New Shading()
                        tShading.Val = ShadingPatternValues.Clear
                        tShading.Color = "0"
                        Select Case pColorName
                            Case "Grey" : tShading.Fill = "E8E8E8"
                            Case "Olive" : tShading.Fill = "CAFF70"
                        End Select
                        .Append(New OpenXmlElement() {tShading})
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Marks the cell as the first of a vertical merge; the cells below it in the same column are
    ''' then given SetVerticalMergeCupled.
    ''' </summary>
    Function SetVerticalMergeStart(pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        Dim tVerticalMerge As New VerticalMerge With {.Val = MergedCellValues.Restart}
                        .Append(New OpenXmlElement() {tVerticalMerge})
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Marks the cell as continuing the vertical merge above, since a VerticalMerge without Val
    ''' means continue. An empty paragraph is appended so a cell passed in without content still
    ''' ends with a paragraph, as the format requires.
    ''' </summary>
    Function SetVerticalMergeCupled(pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        Dim tblVM As New VerticalMerge
                        .Append(New OpenXmlElement() {tblVM})
                    End With
                End If
            Next
            Dim tBlankLine As New Paragraph
            .Append(New OpenXmlElement() {tBlankLine})
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Rotates the cell text to run from bottom to top, lines stacked left to right.
    ''' </summary>
    Function SetVertical(pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        Dim TextDirection As New TextDirection With {.Val = TextDirectionValues.BottomToTopLeftToRight}

                        .Append(New OpenXmlElement() {TextDirection})
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Uses border size 1, i.e. 1/8 pt.
    ''' </summary>
    Overloads Function SetBorders(pTopBottomLeftRight As String, pTableCell As TableCell) As TableCell
        SetBorders = SetBorders(pTopBottomLeftRight, 1, pTableCell)
    End Function

    ''' <summary>
    ''' Sets all four cell borders from a code read character by character as top, bottom, left,
    ''' right: 1 single, 2 dashed, 3 dotted, anything else or a missing character none. Example:
    ''' 1020 gives a single top line and a dashed left line, and 1 alone gives only a top line.
    ''' pSize is in eighths of a point for all four, and the new set replaces any earlier cell
    ''' borders.
    ''' </summary>
    Overloads Function SetBorders(pTopBottomLeftRight As String, pSize As Integer, pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        Dim tTopBorder As New TopBorder
                        Select Case Mid(pTopBottomLeftRight, 1, 1)
                            Case "1" : tTopBorder.Val = BorderValues.Single
                            Case "2" : tTopBorder.Val = BorderValues.Dashed
                            Case "3" : tTopBorder.Val = BorderValues.Dotted
                            Case Else : tTopBorder.Val = BorderValues.None
                        End Select
                        tTopBorder.Size = pSize
                        Dim tBottomBorder As New BottomBorder
                        Select Case Mid(pTopBottomLeftRight, 2, 1)
                            Case "1" : tBottomBorder.Val = BorderValues.Single
                            Case "2" : tBottomBorder.Val = BorderValues.Dashed
                            Case "3" : tBottomBorder.Val = BorderValues.Dotted
                            Case Else : tBottomBorder.Val = BorderValues.None
                        End Select
                        tBottomBorder.Size = pSize
                        Dim tLeftBorder As New LeftBorder
                        Select Case Mid(pTopBottomLeftRight, 3, 1)
                            Case "1" : tLeftBorder.Val = BorderValues.Single
                            Case "2" : tLeftBorder.Val = BorderValues.Dashed
                            Case "3" : tLeftBorder.Val = BorderValues.Dotted
                            Case Else : tLeftBorder.Val = BorderValues.None
                        End Select
                        tLeftBorder.Size = pSize
                        Dim tRightBorder As New RightBorder
                        Select Case Mid(pTopBottomLeftRight, 4, 1)
                            Case "1" : tRightBorder.Val = BorderValues.Single
                            Case "2" : tRightBorder.Val = BorderValues.Dashed
                            Case "3" : tRightBorder.Val = BorderValues.Dotted
                            Case Else : tRightBorder.Val = BorderValues.None
                        End Select
                        tRightBorder.Size = pSize

                        Dim tTableCellBorders = New TableCellBorders()
                        tTableCellBorders.Append(New OpenXmlElement() {tTopBorder})
                        tTableCellBorders.Append(New OpenXmlElement() {tBottomBorder})
                        tTableCellBorders.Append(New OpenXmlElement() {tLeftBorder})
                        tTableCellBorders.Append(New OpenXmlElement() {tRightBorder})

                        .TableCellBorders = tTableCellBorders

                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Lets the cell span pMerge grid columns, so a row with spanned cells passes fewer cells; the
    ''' property setter replaces an earlier span.
    ''' </summary>
    Function SetMerge(pMerge As Integer, pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        Dim tGridSpan As New GridSpan With {.Val = pMerge}
                        .GridSpan = tGridSpan
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Only changes the existing vertical alignment element, which CellText, CreateTableSeiteVon
    ''' and CellTextPicture1 create as centered.
    ''' </summary>
    Function SetVerticalAlignmentTop(pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        .TableCellVerticalAlignment.Val = TableVerticalAlignmentValues.Top
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Appends a paragraph holding only a page-break run, so the following body content starts on a
    ''' new page.
    ''' </summary>
    Sub PageBreak()
        BodyAppend(New Paragraph(New OpenXmlElement() {New Run(New OpenXmlElement() {New Break With {.Type = BreakValues.Page}})}))
    End Sub

    ''' <summary>
    ''' documentBody must have been set by DocumentNew or DocumentOpen.
    ''' </summary>
    Private Sub BodyAppend(pElement As OpenXmlElement)
        ' The body's section properties must stay its last child, so content goes in front of them.
        Dim tSectPr As SectionProperties = documentBody.Elements(Of SectionProperties)().LastOrDefault()
        If tSectPr Is Nothing Then
            documentBody.Append(New OpenXmlElement() {pElement})
        Else
            documentBody.InsertBefore(pElement, tSectPr)
        End If
    End Sub

    ''' <summary>
    ''' Breite der Zelle beginned mit withmod in Prozent in Bezug der vorhandenen Seitenbreite vor Rändern.
    ''' </summary>
    ''' <param name="pTableCell"></param>
    ''' <param name="pPercent">Breite in Prozent in Bezug der vorhandenen Seitenbreite vor Rändern.</param>
    ''' <returns></returns>
    Function SetWidth(pPercent As Decimal, pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        Dim tTableCellWidth As New TableCellWidth With {.Width = CInt((5000 * pPercent) / 100), .Type = TableWidthUnitValues.Pct}
                        .Append(tTableCellWidth)
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function

    ''' <summary>
    ''' Sets landscape on the page size of every body-level section and swaps height and width
    ''' unconditionally, so 11906 × 16838 becomes 16838 × 11906; unlike Portrait it does not look at
    ''' the current dimensions first.
    ''' </summary>
    Sub Landscape()
        'Section könnte mehrfach vorhanden sein
        With document.MainDocumentPart.Document.Body
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "SectionProperties" Then
                    With CType(.ChildElements(I), SectionProperties)
                        For J As Integer = 0 To .ChildElements.Count - 1
                            If .ChildElements(J).GetType().Name = "PageSize" Then
                                With CType(.ChildElements(J), PageSize)
                                    .Orient = PageOrientationValues.Landscape
                                    Dim tmp As Long = .Height
                                    .Height = .Width
                                    .Width = tmp
                                End With
                            End If
                        Next
                    End With
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Sets portrait and swaps the dimensions only when the page is wider than tall, so repeated
    ''' calls leave a portrait page unchanged.
    ''' </summary>
    Sub Portrait()
        'Section könnte mehrfach vorhanden sein
        With document.MainDocumentPart.Document.Body
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "SectionProperties" Then
                    With CType(.ChildElements(I), SectionProperties)
                        For J As Integer = 0 To .ChildElements.Count - 1
                            If .ChildElements(J).GetType().Name = "PageSize" Then
                                With CType(.ChildElements(J), PageSize)
                                    .Orient = PageOrientationValues.Portrait
                                    If .Width.Value > .Height.Value Then
                                        Dim tmp As Long = .Height
                                        .Height = .Width
                                        .Width = tmp
                                    End If
                                End With
                            End If
                        Next
                    End With
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Replaces the current table's default cell margins. A negative value leaves that side out of
    ''' the new margin set, so it is left unspecified rather than kept from TableNew. Left and right
    ''' are stored as 16-bit twips, so values above 32767 twips, about 57.8 cm, overflow in CShort.
    ''' </summary>
    Sub TableMargin(pTopInCm As Double, pBottomInCm As Double, pLeftInCm As Double, pRightInCm As Double)
        Dim tTableCellMarginDefault As New TableCellMarginDefault

        If pLeftInCm >= 0 Then
            Dim tLeftMargin = New TableCellLeftMargin() With {.Type = TableWidthValues.Dxa, .Width = CShort(dxa(pLeftInCm))}
            tTableCellMarginDefault.TableCellLeftMargin = tLeftMargin
        End If

        If pRightInCm >= 0 Then
            Dim tRightMargin = New TableCellRightMargin() With {.Type = TableWidthValues.Dxa, .Width = CShort(dxa(pRightInCm))}
            tTableCellMarginDefault.TableCellRightMargin = tRightMargin
        End If

        If pTopInCm >= 0 Then
            Dim tTopMargin = New TopMargin() With {.Type = TableWidthUnitValues.Dxa, .Width = dxa(pTopInCm)}
            tTableCellMarginDefault.TopMargin = tTopMargin
        End If

        If pBottomInCm >= 0 Then
            Dim tBottomMargin = New BottomMargin() With {.Type = TableWidthUnitValues.Dxa, .Width = dxa(pBottomInCm)}
            tTableCellMarginDefault.BottomMargin = tBottomMargin
        End If

        ' Only the TableProperties of Actualtable change, so TableNew must have run first.
        For I As Integer = 0 To Actualtable.ChildElements.Count - 1
            If Actualtable.ChildElements(I).GetType().Name = "TableProperties" Then
                Dim tmpTableProperties As TableProperties = Actualtable.ChildElements(I)
                tmpTableProperties.TableCellMarginDefault = tTableCellMarginDefault
            End If
        Next
    End Sub

    ''' <summary>
    ''' wandelt den Wert in DXA (twip) um. 1 Twip = 1/1440 Inch, 567 Twips = 1 cm, 0.65 Point = 20 Twip, 0.05 Points=1 Twip, 1 Point=1/72 Inch
    ''' </summary>
    ''' <param name="pWidthInCm"></param>
    ''' <returns></returns>
    Private Shared Function dxa(pWidthInCm As Double) As Integer
        Return pWidthInCm * 20 * 72 / 2.54
    End Function

    ''' <summary>
    ''' Ein Tabellen-Element für Kopf- oder Fusszeile erstellen für Seite currentpage von numpages
    ''' </summary>
    ''' <param name="pAligment">Aligment Left, Center, Right, ...</param>
    ''' <param name="pBold">Fettschrift; True/False</param>
    ''' <param name="pPageFormat">0: Seite currentpage von numpages; 1: currentpage / numpages; 2: Seite currentpage von sectionpages</param>
    ''' <returns>ein Tabellen-Element</returns>
    Function CreateTableSeiteVon(pAligment As JustificationValues, pBold As Boolean, Optional pPageFormat As Integer = 1) As TableCell
        Dim tTableCell As New TableCell 'Tabellen-Element erstellen und Cell in die Zeile einfügen
        '--- Paragraphs  ------
        Dim tTablePaPropertiesNo1 As New TableCellProperties
        tTablePaPropertiesNo1.Append(New OpenXmlElement() {New TableCellVerticalAlignment With {.Val = TableVerticalAlignmentValues.Center}})
        tTableCell.Append(New OpenXmlElement() {tTablePaPropertiesNo1})

        Dim tTablePaNo1 As New Paragraph
        Dim tTablePropertiesNo1 As New ParagraphProperties
        tTablePropertiesNo1.Append(New OpenXmlElement() {New Justification With {.Val = pAligment}})
        tTablePaNo1.Append(New OpenXmlElement() {tTablePropertiesNo1})
        '-----------------------
        '--- RunProperties der Worte "Seite" / " von " --- Die Größe, kann sich unterscheiden von der größe der Page-Variablen!!! 
        Select Case pPageFormat
            Case 0, 2
                tTablePaNo1.Append(New OpenXmlElement() {FieldCell("Seite" & ChrW(160))})
        End Select

        ' Each field holds a placeholder result of 1, shown until the fields are updated.
        Dim tfieldSimple As New SimpleField With {.Instruction = "PAGE \* MERGEFORMAT"}
        tfieldSimple.Append(New OpenXmlElement() {FieldCell("1")})

        tTablePaNo1.Append(New OpenXmlElement() {tfieldSimple})

        Select Case pPageFormat
            Case 0, 2 : tTablePaNo1.Append(New OpenXmlElement() {FieldCell(ChrW(160) & "von" & ChrW(160))})
            Case 1 : tTablePaNo1.Append(New OpenXmlElement() {FieldCell(ChrW(160) & "/" & ChrW(160))})
        End Select

        tfieldSimple = New SimpleField
        ' Any other pPageFormat adds no words and leaves this second field without an instruction.
        Select Case pPageFormat
            Case 0, 1 : tfieldSimple.Instruction = "NUMPAGES \* MERGEFORMAT"
            Case 2 : tfieldSimple.Instruction = "SECTIONPAGES \* MERGEFORMAT"
        End Select
        tfieldSimple.Append(New OpenXmlElement() {FieldCell("1")})

        tTablePaNo1.Append(New OpenXmlElement() {tfieldSimple})
        '----- 
        Dim tmpFont As FontSize
        For I As Integer = 0 To tTablePaNo1.ChildElements.Count - 1 'Die Größe der Page-Variablen

            ' A new FontSize is created per element because an element can have only one parent;
            ' its value is the TableNew default in half-points.
            tmpFont = New FontSize With {.Val = _TableFontSize * 2}
            Select Case tTablePaNo1.ChildElements(I).GetType().Name
                Case "Run"
                    With CType(tTablePaNo1.ChildElements(I), Run)
                        .RunProperties.FontSize = tmpFont
                        If pBold Then .RunProperties.Bold = New Bold
                    End With
                Case "SimpleField"
                    With CType(tTablePaNo1.ChildElements(I), SimpleField)
                        ' Only the first child of each field is adjusted; FieldCell builds it as a
                        ' run with RunProperties, which these casts rely on.
                        CType(.ChildElements(0), Run).RunProperties.FontSize = tmpFont
                        If pBold Then CType(.ChildElements(0), Run).RunProperties.Bold = New Bold
                    End With
            End Select
        Next

        '--- Alles in das TableCell einfügen -----
        tTableCell.Append(New OpenXmlElement() {tTablePaNo1})
        '-----------------------
        Return tTableCell
    End Function

    ''' <summary>
    ''' Creates a run marked NoProof, so spelling and grammar checks skip it, holding the given
    ''' text; the run properties exist so callers can add size and bold.
    ''' </summary>
    Private Shared Function FieldCell(pText As String) As Run
        Dim tRun As New Run
        Dim tRunNoProof As New RunProperties
        tRunNoProof.Append(New OpenXmlElement() {New NoProof})
        tRun.Append(New OpenXmlElement() {tRunNoProof})
        Dim tText As New Text(pText)
        tRun.Append(New OpenXmlElement() {tText})
        FieldCell = tRun
    End Function

    ''' <summary>
    ''' Assigns a paragraph style to every body-level paragraph that has none, creating paragraph
    ''' properties where needed; paragraphs inside tables, headers and footers are not visited, and
    ''' the id is not checked against the styles part.
    ''' </summary>
    Sub StyleWrite1(pParagraphStyleId As String)
        For i As Integer = 0 To documentBody.ChildElements.Count - 1 'Liste über alle Elemente
            Select Case documentBody.ChildElements(i).GetType().Name
                Case "Paragraph"
                    If CType(documentBody.ChildElements(i), Paragraph).ParagraphProperties Is Nothing Then
                        CType(documentBody.ChildElements(i), Paragraph).ParagraphProperties = New ParagraphProperties
                    End If
                    With CType(documentBody.ChildElements(i), Paragraph).ParagraphProperties
                        If .ParagraphStyleId Is Nothing Then 'Zeichenschriftart der Tabelle so lassen wenn schon eine definiert wurde
                            .ParagraphStyleId = New ParagraphStyleId With {.Val = pParagraphStyleId}
                        End If
                    End With
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Builds a picture cell for the footer. The image goes into the footer part, because the
    ''' drawing's relationship id must belong to the part that contains it, so the cell belongs in a
    ''' table saved with TableSaveAsFooter. If the footer was not rebuilt yet in this session,
    ''' DocumentNewFooter runs first and replaces the existing footers; the picture keeps its
    ''' natural size.
    ''' </summary>
    Function CellTextPictureFooter(pFileData As Byte(), pImageType As ImagePartType) As TableCell
        If Not bolDocumentNewFooter Then DocumentNewFooter()
        Dim tIP As ImagePart = mainDocumentPart.FooterParts.ElementAtOrDefault(0).Footer.FooterPart.AddImagePart(pImageType)
        tIP.FeedData(New System.IO.MemoryStream(pFileData, 0, pFileData.Length))
        Dim tImg As Image = Image.FromStream(New IO.MemoryStream(pFileData, 0, pFileData.Length))
        ' Size in EMU: pixels / dpi gives inches and one inch is 914400 EMU, so 300 px at 150 dpi
        ' gives 2 inches, 1828800 EMU.
        Dim pWidth As Integer = tImg.Width / tImg.HorizontalResolution * 914400
        Dim pHeight As Integer = tImg.Height / tImg.VerticalResolution * 914400
        tImg.Dispose()
        Return CellTextPicture1(mainDocumentPart.FooterParts.ElementAtOrDefault(0).Footer.FooterPart.GetIdOfPart(tIP), pWidth, pHeight)
    End Function

    Overloads Function CellTextPicture(pFileData As Byte(), pImageType As ImagePartType) As TableCell
        Return CellTextPicture(pFileData, pImageType, 0, 0)
    End Function

    Overloads Function CellTextPicture(pFileData As Byte(), pImageType As ImagePartType, maxWidth As Integer, maxLenght As Integer) As TableCell
        ' An array of at most one byte gives an empty centered cell and adds no image part.
        If UBound(pFileData) <= 0 Then
            Return CellCenter("")
        End If

        '--- um die Bildgrösse zu ermitteln

        Dim tImg As Image = Image.FromStream(New IO.MemoryStream(pFileData, 0, pFileData.Length))
        Dim pWidth As Integer = tImg.Width / tImg.HorizontalResolution * 914400
        Dim pHeight As Integer = tImg.Height / tImg.VerticalResolution * 914400
        tImg.Dispose()

        '--- Checken, ob Auto-Fit erfolgen muss.
        Dim tPageWitdh As Double = 0
        Dim tPageLeft As Double = 0
        ' Reads page width and the left plus right margins from the body-level section properties;
        ' with several sections the last one read wins, and a missing size or margin turns the
        ' width fit off.
        With document.MainDocumentPart.Document.Body
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "SectionProperties" Then
                    With CType(.ChildElements(I), SectionProperties)
                        For J As Integer = 0 To .ChildElements.Count - 1
                            Select Case .ChildElements(J).GetType().Name
                                Case "PageSize"
                                    tPageWitdh = CType(.ChildElements(J), PageSize).Width
                                Case "PageMargin"
                                    tPageLeft = CDbl(CType(.ChildElements(J), PageMargin).Left.Value) + CDbl(CType(.ChildElements(J), PageMargin).Right.Value)
                            End Select
                        Next
                    End With
                End If
            Next
        End With
        '--- 
        If tPageWitdh <> 0 And tPageLeft <> 0 Then
            'tPageWitdh enthält gesamte Seitenbreite, die zu Verfügung haben Leftmargin und Rightmargin weg = tPageWitdh
            tPageWitdh = (tPageWitdh - tPageLeft) * 914400 / 72 / 20
            'wenn das Bild breiter als die Seitenbreite, dann auf die maximale SeitenBreite ziehen
            If pWidth > tPageWitdh Then
                ' Usable width goes from twips to EMU at 635 per twip: 11906 minus margins 1134 +
                ' 1134 gives 9638 twips, 6120130 EMU; a wider image is scaled down to it, keeping
                ' its aspect ratio.
                pHeight = (pHeight * tPageWitdh) / pWidth
                pWidth = tPageWitdh
            End If
        End If

        If maxWidth <> 0 Then
            ' maxWidth is in hundredths of an inch, 0 turning the limit off: 300 limits the width
            ' to 3 inches, 2743200 EMU, and the height shrinks by the same factor.
            If maxWidth < (pWidth / 914400) * 100 Then
                pHeight = (pHeight / pWidth) * maxWidth * 914400 / 100
                pWidth = maxWidth * 914400L / 100
            End If
        End If

        ' Applied after the width limit so the picture fits both: a 4 × 6 inch image with both
        ' limits at 300 becomes 3 × 4.5 and then 2 × 3 inches.
        If maxLenght <> 0 Then
            If maxLenght < (pHeight / 914400) * 100 Then
                pWidth = (pWidth / pHeight) * maxLenght * 914400 / 100
                pHeight = maxLenght * 914400L / 100
            End If
        End If

        ' The image is added to the main document part, so these cells belong in body tables, not
        ' in header or footer tables.
        Dim tIP As ImagePart = mainDocumentPart.AddImagePart(pImageType)
        tIP.FeedData(New System.IO.MemoryStream(pFileData, 0, pFileData.Length))

        Return CellTextPicture1(mainDocumentPart.GetIdOfPart(tIP), pWidth, pHeight)
    End Function

    ''' <summary>
    ''' Scales the natural size by pScale percent, e.g. 50 halves both sides; no page-width fitting
    ''' happens here.
    ''' </summary>
    Overloads Function CellTextPicture(pScale As Integer, pFileData As Byte(), pImageType As ImagePartType) As TableCell
        If UBound(pFileData) <= 0 Then Return CellCenter("")
        Dim tImg As Image = Image.FromStream(New IO.MemoryStream(pFileData, 0, pFileData.Length))
        Dim pWidth As Integer = tImg.Width / tImg.HorizontalResolution * 914400
        Dim pHeight As Integer = tImg.Height / tImg.VerticalResolution * 914400
        tImg.Dispose()

        pWidth = pWidth * pScale / 100
        pHeight = pHeight * pScale / 100

        Dim tIP As ImagePart = mainDocumentPart.AddImagePart(pImageType)
        tIP.FeedData(New System.IO.MemoryStream(pFileData, 0, pFileData.Length))
        Return CellTextPicture1(mainDocumentPart.GetIdOfPart(tIP), pWidth, pHeight)

    End Function

    ''' <summary>
    ''' Builds a centered cell holding one inline picture that refers to the image part through
    ''' pRelationshipId and is drawn at pWidth by pHeight EMU; the id must come from the part the
    ''' cell ends up in.
    ''' </summary>
    Private Function CellTextPicture1(pRelationshipId As String, pWidth As Integer, pHeight As Integer) As TableCell
        Dim tTableCell As New TableCell 'Tabellen-Element erstellen und Cell in die Zeile einfügen

        '--- Paragraphs  ------
        Dim tTablePaPropertiesNo1 As New TableCellProperties
        tTablePaPropertiesNo1.Append(New OpenXmlElement() {New TableCellVerticalAlignment With {.Val = TableVerticalAlignmentValues.Center}})
        tTableCell.Append(New OpenXmlElement() {tTablePaPropertiesNo1})
        '-----------------------

        Dim tRunProperties As New RunProperties
        ' The run gets the table's font size so the line holding the picture follows the same text
        ' size as other cells.
        tRunProperties.Append(New OpenXmlElement() {New FontSize With {.Val = _TableFontSize * 2}})

        ' Each drawing needs a distinct DocProperties id in the document; the counter is raised
        ' before use, so the first picture gets 1.
        _PictureId += 1UI
        Dim tmpRunSimpleField(0) As OpenXmlElement
        ' Extent sets the space taken in the text flow and Transform2D the picture's own size;
        ' both use the same values, and Stretch with FillRectangle fills that frame with the whole
        ' image.
        tmpRunSimpleField(0) = New DW.Inline(New OpenXmlElement() {
            New DW.Extent() With {.Cx = pWidth, .Cy = pHeight},
            New DW.EffectExtent() With {.LeftEdge = 0L, .TopEdge = 0L, .RightEdge = 0L, .BottomEdge = 0L},
            New DW.DocProperties() With {.Id = _PictureId, .Name = "Picture1"},
            New DW.NonVisualGraphicFrameDrawingProperties(New OpenXmlElement() {New A.GraphicFrameLocks() With {.NoChangeAspect = True}}),
            New A.Graphic(New OpenXmlElement() {
                New A.GraphicData(New OpenXmlElement() {
                    New PIC.Picture(New OpenXmlElement() {
                        New PIC.NonVisualPictureProperties(New OpenXmlElement() {
                            New PIC.NonVisualDrawingProperties() With {.Id = 0UI, .Name = "Koala.jpg"},
                            New PIC.NonVisualPictureDrawingProperties()
                        }),
                        New PIC.BlipFill(New OpenXmlElement() {
                            New A.Blip(New OpenXmlElement() {
                                New A.BlipExtensionList(New OpenXmlElement() {New A.BlipExtension() With {.Uri = "{28A0092B-C50C-407E-A947-70E740481C1C}"}})
                            }) With {.Embed = pRelationshipId, .CompressionState = A.BlipCompressionValues.Print},
                            New A.Stretch(New OpenXmlElement() {New A.FillRectangle()})
                        }),
                        New PIC.ShapeProperties(New OpenXmlElement() {
                            New A.Transform2D(New OpenXmlElement() {
                                New A.Offset() With {.X = 0L, .Y = 0L},
                                New A.Extents() With {.Cx = pWidth, .Cy = pHeight}
                            }),
                            New A.PresetGeometry(New OpenXmlElement() {New A.AdjustValueList()}) With {.Preset = A.ShapeTypeValues.Rectangle}
                        })
                    })
                }) With {.Uri = "http://schemas.openxmlformats.org/drawingml/2006/picture"}
            })
        }) With {.DistanceFromTop = 0UI, .DistanceFromBottom = 0UI, .DistanceFromLeft = 0UI, .DistanceFromRight = 0UI}

        Dim tDrawing As New Drawing(tmpRunSimpleField)
        Dim tTablePaNo1 As New Paragraph
        Dim ttParagraphProps As New ParagraphProperties
        ttParagraphProps.Append(New OpenXmlElement() {New Justification With {.Val = JustificationValues.Center}})
        tTablePaNo1.Append(New OpenXmlElement() {ttParagraphProps})
        Dim ttRunDrawing As New Run(New OpenXmlElement() {tDrawing})
        ' PrependChild puts the run properties ahead of the drawing, the order the format requires
        ' inside a run.
        ttRunDrawing.PrependChild(tRunProperties)
        tTablePaNo1.Append(New OpenXmlElement() {ttRunDrawing})

        '--- Alles in das TableCell einfügen -----
        tTableCell.Append(New OpenXmlElement() {tTablePaNo1})
        '-----------------------
        Return tTableCell
    End Function

    ''' <summary>
    ''' Breite der Zelle beginned mit withmod in Prozent in Bezug der vorhandenen Seitenbreite vor Rändern.
    ''' </summary>
    ''' <param name="pTableCell"></param>
    ''' <param name="pWithInCm">Breite in Cm</param>
    ''' <returns>ein Tabellen-Element</returns>
    Function SetWidthCm(pWithInCm As Double, pTableCell As TableCell) As TableCell
        With pTableCell
            For I As Integer = 0 To .ChildElements.Count - 1
                If .ChildElements(I).GetType().Name = "TableCellProperties" Then
                    With CType(.ChildElements(I), TableCellProperties)
                        Dim tTableCellWidth As New TableCellWidth With {.Width = dxa(pWithInCm), .Type = TableWidthUnitValues.Dxa}
                        .Append(tTableCellWidth)
                    End With
                End If
            Next
        End With
        Return pTableCell
    End Function
#End Region

End Class
