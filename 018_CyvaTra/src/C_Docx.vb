' Builds and edits Word documents through the Open XML SDK, with one open WordprocessingDocument
' per instance. DocumentNew (a copy of a template or a blank portrait document) or DocumentOpen
' fills document, mainDocumentPart and documentBody, and DocumentSave saves and disposes that
' package, so every other call belongs between those two. Single lines and page breaks go straight
' into the body through BodyAppend, in front of the section properties. Tables follow a fixed
' order: TableNew creates Actualtable and sets _TableFontSize, cell factories such as CellText or
' CellTextPicture build cells, the Set… helpers decorate those cells, TableAddRow appends rows,
' and TableSave, TableSaveAsHeader or TableSaveAsFooter places the finished table. VariableUpdate
' writes one value into matching document variables and into the shown text of matching fields in
' headers, footers and body.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DocumentFormat.OpenXml.Vml
Imports DocumentFormat.OpenXml.Vml.Office
Imports DocumentFormat.OpenXml.Drawing.Wordprocessing
Imports A = DocumentFormat.OpenXml.Drawing
Imports DW = DocumentFormat.OpenXml.Drawing.Wordprocessing
Imports PIC = DocumentFormat.OpenXml.Drawing.Pictures
Imports System.Drawing
Imports System.IO
Imports System.Text


Public Class C_Docx

    ''' <summary>
    ''' Package opened by DocumentNew or DocumentOpen, or assigned through ObjDocument. DocumentSave
    ''' disposes it, after which it must be opened again before further calls.
    ''' </summary>
    Private document As WordprocessingDocument
    ''' <summary>
    ''' Cached main part of the open package. Header, footer and image methods add their parts and
    ''' relationships here.
    ''' </summary>
    Private mainDocumentPart As MainDocumentPart
    ''' <summary>
    ''' Body that BodyAppend and StyleWrite1 work on. For a template it is the template's own body,
    ''' for a new document the body created in DocumentNew, and after DocumentOpen the last child of
    ''' Document.
    ''' </summary>
    Dim documentBody As Body
    ''' <summary>
    ''' Table under construction. TableNew replaces it, TableAddRow, TableMargin and
    ''' TableLastRowHeight change it, and it enters the document only when TableSave,
    ''' TableSaveAsHeader or TableSaveAsFooter is called.
    ''' </summary>
    Private Actualtable As Table
    ''' <summary>
    ''' Font size in points, set by TableNew. Cell builders double it to get half-points whenever a
    ''' cell or run does not bring its own size.
    ''' </summary>
    Dim _TableFontSize As Integer
    ''' <summary>
    ''' Running counter for the DocProperties ids of inline pictures. It starts at 0 for each
    ''' instance, so the first picture gets id 1.
    ''' </summary>
    Dim _PictureId As UInteger

    #Region "Formatierung aufgrund der Version 1.3.0.0 von OpenXML"
    ''' <summary>
    ''' Becomes True once DocumentNewFooter has run for the open document, so later footer tables
    ''' and footer pictures share that one new footer part. DocumentNew and DocumentOpen reset both
    ''' flags.
    ''' </summary>
    Private bolDocumentNewFooter As Boolean
    Private bolDocumentNewHeader As Boolean
    #End Region

#Region "Classes"
    ''' <summary>
    ''' One formatted piece of text handed to CellText. Several pieces can share a paragraph, and
    ''' each piece can carry line feeds that split it into separate paragraphs.
    ''' </summary>
    Public Class sText
        Private _Bold As Boolean = False
        Private _Text As String = ""
        Private _Underline As UnderlineValues = UnderlineValues.None
        ''' <summary>
        ''' A value of 0 makes CellText use the table font size from TableNew instead.
        ''' </summary>
        Private _FontSize As Integer = 0 'Default
        Private _BorderTyp As BorderValues = BorderValues.None '13.11.2017
        ''' <summary>
        ''' Given in points. CellText multiplies it by 8 because Word border sizes are in eighths of
        ''' a point, so 1 gives an 8 (1 pt) border, and 0 leaves the size unset.
        ''' </summary>
        Private _BorderSize As Integer = 0 '13.11.2017
        Private _Superscript As Boolean = False '01.09.2021
        Private _Italic As Boolean = False '31.03.2022

        Public Property Bold As Boolean
            Get
                Return _Bold
            End Get
            Set(value As Boolean)
                _Bold = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = value
            End Set
        End Property

        Public Property Underline As UnderlineValues
            Get
                Return _Underline
            End Get
            Set(value As UnderlineValues)
                _Underline = value
            End Set
        End Property

        Public Property FontSize As Integer
            Get
                Return _FontSize
            End Get
            Set(value As Integer)
                _FontSize = value
            End Set
        End Property

        Public Property BorderTyp As BorderValues
            Get
                Return _BorderTyp
            End Get
            Set(value As BorderValues)
                _BorderTyp = value
            End Set
        End Property

        Public Property BorderSize As Integer
            Get
                Return _BorderSize
            End Get
            Set(value As Integer)
                _BorderSize = value
            End Set
        End Property

        Public Property Superscript As Boolean
            Get
                Return _Superscript
            End Get
            Set(value As Boolean)
                _Superscript = value
            End Set
        End Property
        Public Property Italic As Boolean
            Get
                Return _Italic
            End Get
            Set(value As Boolean)
                _Italic = value
            End Set
        End Property
    End Class
#End Region

    ''' <summary>
    ''' Assigning a package here changes only document. mainDocumentPart and documentBody keep
    ''' whatever DocumentNew or DocumentOpen set.
    ''' </summary>
    Public Property ObjDocument As WordprocessingDocument
        Get
            Return document
        End Get
        Set(value As WordprocessingDocument)
            document = value
        End Set
    End Property

    ''' <summary>
    ''' The six Cell… shortcuts wrap one plain or bold text piece and go through CellText with
    ''' vertical centring.
    ''' </summary>
    Public Function CellLeft(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Left, New sText() {New sText() With {.Bold = False, .Text = strText}})
    End Function

    Public Function CellRight(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Right, New sText() {New sText() With {.Bold = False, .Text = strText}})
    End Function

    Public Function CellCenter(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Center, New sText() {New sText() With {.Bold = False, .Text = strText}})
    End Function

    Public Function CellLeftBold(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Left, New sText() {New sText() With {.Bold = True, .Text = strText}})
    End Function

    Public Function CellRightBold(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Right, New sText() {New sText() With {.Bold = True, .Text = strText}})
    End Function

    Public Function CellCenterBold(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Center, New sText() {New sText() With {.Bold = True, .Text = strText}})
    End Function

    ''' <summary>
    ''' Walks only the paragraphs that are direct children of the cell and the runs directly inside
    ''' them, and overwrites each run's size.
    ''' </summary>
    Public Function SetFontSize(ByVal FontSize As Integer, ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1 'Durchsuchen der Zelle nach Paragraphen

            If tc.ChildElements(e).GetType.Name = "Paragraph" Then
                Dim p As Paragraph = tc.ChildElements(e)

                For r As Integer = 0 To p.ChildElements.Count - 1 'Durchsuchen des Paragraphen nach Runs

                    If p.ChildElements(r).GetType.Name = "Run" Then
                        Dim run As Run = p.ChildElements(r)
                        ' Values are in half-points, so 11 pt becomes "22". Each run must already
                        ' have RunProperties with a FontSize, as CellText builds them. The
                        ' paragraph mark's own run properties are left unchanged.
                        CType(run.RunProperties.FontSize, HpsMeasureType).Val = CStr(FontSize * 2)
                    End If

                Next

                p = Nothing

            End If

        Next

        Return tc

    End Function

    '20-02-2023
    Public Function SetFontItalic(ByVal tc As TableCell) As TableCell

        ' Same walk as SetFontSize. Each run gets a new Italic element, which replaces any
        ' existing one, so calling it twice changes nothing further.
        For e As Integer = 0 To tc.ChildElements.Count - 1 'Durchsuchen der Zelle nach Paragraphen

            If tc.ChildElements(e).GetType.Name = "Paragraph" Then
                Dim p As Paragraph = tc.ChildElements(e)

                For r As Integer = 0 To p.ChildElements.Count - 1 'Durchsuchen des Paragraphen nach Runs

                    If p.ChildElements(r).GetType.Name = "Run" Then
                        Dim run As Run = p.ChildElements(r)

                        run.RunProperties.Italic = New Italic()

                    End If

                Next

                p = Nothing

            End If

        Next

        Return tc

    End Function

    '20-02-2023
    Public Function SetFontUnderline(ByVal tc As TableCell) As TableCell

        ' Same walk as SetFontSize. Setting the Underline property replaces any earlier underline
        ' on the run with a single line.
        For e As Integer = 0 To tc.ChildElements.Count - 1 'Durchsuchen der Zelle nach Paragraphen

            If tc.ChildElements(e).GetType.Name = "Paragraph" Then
                Dim p As Paragraph = tc.ChildElements(e)

                For r As Integer = 0 To p.ChildElements.Count - 1 'Durchsuchen des Paragraphen nach Runs

                    If p.ChildElements(r).GetType.Name = "Run" Then
                        Dim run As Run = p.ChildElements(r)

                        Dim underline = New Underline With {.Val = UnderlineValues.Single}
                        run.RunProperties.Underline = underline

                    End If

                Next

                p = Nothing

            End If

        Next

        Return tc

    End Function


    '12-05-2021
    Public Function CellText(ByVal _Aligment As JustificationValues, ByVal ParamArray strText As sText()) As TableCell
        ' Shortcut that centres the cell content vertically.
        Return CellText(_Aligment, TableVerticalAlignmentValues.Center, strText)
    End Function

    '04-02-2022
    Public Function CellText(ByVal _Aligment As JustificationValues, ByVal _VerticalAlignment As TableVerticalAlignmentValues, ByVal ParamArray strText As sText()) As TableCell

        ' Builds a cell whose properties hold only the vertical alignment. Text pieces without
        ' line feeds are joined as runs in one paragraph, and a piece with line feeds ends the
        ' current paragraph at every line. Example: pieces "x" and "a" & vbLf & "b" give two
        ' paragraphs, "x" + "a" and then "b".
        Dim _tableCell As New TableCell()
        Dim _tableCellProperties As New TableCellProperties()

        ' Cell properties go in first because Word expects tcPr before the cell's paragraphs.
        ' SetColor, SetBorders and similar helpers later look for this element.
        _tableCellProperties.Append(New OpenXmlElement() {
                New TableCellVerticalAlignment With {.Val = _VerticalAlignment}
                })

        _tableCell.Append(New OpenXmlElement() {_tableCellProperties})

        Dim _paragraph As New Paragraph()
        Dim _paragraphProperties As New ParagraphProperties()
        ' True while a paragraph has been started but not yet added to the cell. Each new
        ' paragraph gets justification and a paragraph-mark font size taken from the piece that
        ' opens it.
        Dim alliamented As Boolean = False

        For e As Integer = 0 To UBound(strText)

            Dim strValue As String = strText(e).Text
            Dim strBold As Boolean = strText(e).Bold

            ' Blank or whitespace-only text becomes a single non-breaking space, so the run never
            ' holds empty text. The underline is cleared so that this placeholder shows no line.
            If Trim$(strValue) = "" Then
                If strText(e).Underline <> UnderlineValues.None Then strText(e).Underline = UnderlineValues.None
                strValue = Chr(160) '04-07-2020
            ElseIf strValue.CompareTo("m3/f") = 0 Then
                ' Only this exact text is replaced, by the form with a superscript three
                ' character.
                strValue = "m³/f" 'Formatierung wegen dem Textmarker
            End If

            ' Split on line feed alone, so a carriage return in CR+LF input stays at the end of
            ' each line's text.
            Dim Enters() As String = Split(strValue, vbLf)

            For l_In As Integer = 0 To UBound(Enters)

                ' Half-points: with a table font of 10 pt and a piece size of 0 the value is 20,
                ' and a piece size of 8 gives 16.
                Dim FontSize As Integer = IIf(strText(e).FontSize = 0, _TableFontSize, strText(e).FontSize) * 2
                If alliamented = False Then
                    _paragraph = New Paragraph()

                    _paragraphProperties = New ParagraphProperties()
                    _paragraphProperties.Append(New OpenXmlElement() {
                            New Justification With {.Val = _Aligment}
                            })

                    ' Run properties inside the paragraph properties style the paragraph mark, so
                    ' an empty line in the cell takes the same height as its text.
                    _paragraphProperties.Append(New OpenXmlElement() {
                            New RunProperties() With {.FontSize = New FontSize() With {.Val = CStr(FontSize)}}
                            })

                    _paragraph.Append(New OpenXmlElement() {
                            _paragraphProperties
                            })
                    alliamented = True
                End If

                Dim _runProperties As New RunProperties

                ' Underline, italic and border are set through properties, and size, bold and
                ' superscript are appended. Each run gets its own RunProperties, so pieces in one
                ' paragraph keep their separate formatting.
                If strText(e).Underline <> UnderlineValues.None Then
                    _runProperties.Underline = New Underline With {.Val = strText(e).Underline}
                End If

                'Italic
                If strText(e).Italic Then
                    _runProperties.Italic = New Italic() With {.Val = True}
                End If

                'FontSize einsetzen
                _runProperties.Append(New OpenXmlElement() {
                    New FontSize() With {.Val = CStr(FontSize)}
                    })

                If strBold Then
                    _runProperties.Append(New OpenXmlElement() {
                        New Bold()
                        })
                Else
                    _runProperties.Append(New OpenXmlElement() {})
                End If

                ' Raises the run as superscript through the vertical text alignment element.
                If strText(e).Superscript = True Then
                    _runProperties.Append(New OpenXmlElement() {
                        New VerticalTextAlignment With {.Val = VerticalPositionValues.Superscript}
                    })
                End If

                ' A border around the run text is added only when a border type is chosen. Because
                ' Nothing equals 0 for Integer, a size of 0 leaves the size attribute off.
                If strText(e).BorderTyp <> BorderValues.None Then
                    Dim _border As New Border With {.Val = strText(e).BorderTyp}
                    If strText(e).BorderSize <> Nothing Then
                        _border.Size = 8 * strText(e).BorderSize
                    End If
                    _runProperties.Border = _border
                End If

                Dim _run As New Run()
                _run.Append(New OpenXmlElement() {_runProperties})

                ' Space preserve keeps leading and trailing blanks. Characters 2, 3 and 4 are
                ' removed because XML 1.0 does not allow these control characters in text.
                Dim _text As New Text With {
                   .Space = SpaceProcessingModeValues.Preserve,
                   .Text = Enters(l_In).Replace(Chr(2), "").Replace(Chr(3), "").Replace(Chr(4), "")
                }
                _run.Append(New OpenXmlElement() {_text})

                ' A line that is exactly this character gets the Symbol font for its ASCII and
                ' high-ANSI ranges, so Word draws that font's glyph at this code.
                If Enters(l_In) = "å" Then
                    _runProperties.RunFonts = New RunFonts With {.HighAnsi = "Symbol", .Ascii = "Symbol"}
                End If

                _paragraph.Append(New OpenXmlElement() {
                            _run
                            })

                ' With more than one line every line ends its paragraph here, so the last line is
                ' already in the cell and the flag reset stops it from being added twice below.
                If UBound(Enters) > 0 Then
                    _tableCell.Append(New OpenXmlElement() {_paragraph})
                    alliamented = False
                End If


            Next

        Next

        ' Adds the paragraph still open from pieces without line feeds. When strText is empty the
        ' cell holds only its properties.
        If alliamented Then
            _tableCell.Append(New OpenXmlElement() {_paragraph})
        End If

        Return _tableCell

    End Function

    ''' <summary>
    ''' Dispatches on the element's type name. Paragraphs go to the Paragraph overload, and tables
    ''' are walked row by row and cell by cell, including nested tables. Every other body element,
    ''' such as a content control or section properties, is skipped.
    ''' </summary>
    Private Shared Sub VariableUpdate(ByVal o As Object, ByVal VarName As String, ByVal Value As String)

        Dim objectType As String = o.GetType.Name


        Select Case objectType

            Case "Paragraph"
                VariableUpdate(CType(o, Paragraph), VarName, Value)

            ' Only paragraphs and tables that are direct children of each cell are visited, so
            ' text inside content controls in a cell is not reached.
            Case "Table"
                For Each tr As TableRow In CType(o, Table).Elements(Of TableRow)()

                    For Each tc As TableCell In tr.Elements(Of TableCell)()

                        For Each pa As Paragraph In tc.Elements(Of Paragraph)()
                            VariableUpdate(pa, VarName, Value)
                        Next

                        For Each tb As Table In tc.Elements(Of Table)()
                            VariableUpdate(tb, VarName, Value)
                        Next

                    Next

                Next


        End Select

    End Sub

    ''' <summary>
    ''' Checks each direct run and simple field of the paragraph. When one matches, every non-blank
    ''' Text under it is overwritten with Value, and blank texts are kept so empty lines stay empty.
    ''' </summary>
    Private Shared Sub VariableUpdate(ByVal p As Paragraph, ByVal VarName As String, ByVal Value As String)

        For o As Integer = 0 To p.ChildElements.Count - 1

            Dim objectType As String = p.ChildElements(o).GetType.Name

            Select Case objectType

                Case "Run"

                    Dim r As Run = CType(p.ChildElements(o), Run)
                    ' The whole paragraph's text is used, including field code text, so a complex
                    ' DOCVARIABLE field is found even though its instruction sits in other runs
                    ' than the shown result.
                    Dim parentOfRun As String = r.Parent.InnerText

                    ' The name must stand between spaces, case-insensitively: " DOCVARIABLE Kunde
                    ' " matches Kunde, while "DOCVARIABLE Kunde2 " does not. Otherwise the
                    ' paragraph text itself must equal the name.
                    If InStr(parentOfRun.ToUpper, "DOCVARIABLE") <> 0 AndAlso
                      InStr(parentOfRun.ToUpper, " " & VarName.ToUpper & " ") <> 0 Then

                        parentOfRun = VarName

                    End If

                    ' Every run in a matching paragraph passes this test, so all its non-blank run
                    ' text becomes Value, not only the field result.
                    If parentOfRun.Equals(VarName, StringComparison.CurrentCultureIgnoreCase) = True Then

                        For s As Integer = 0 To p.ChildElements(o).ChildElements.Count - 1

                            If p.ChildElements(o).ChildElements(s).GetType.Name = "Text" Then
                                Dim t As Text = CType(p.ChildElements(o).ChildElements(s), Text)

                                If t.Text.Trim <> "" Then 'Falls sich nicht ein leerzeile ist
                                    t.Text = Value
                                End If
                            End If

                        Next

                    End If

                Case "SimpleField"

                    Dim sf As SimpleField = CType(p.ChildElements(o), SimpleField)

                    ' Simple fields carry their instruction as an attribute, which is checked with
                    ' the same space-delimited rule as for runs.
                    Dim Instruction As String = sf.Instruction.Value.ToUpper

                    If InStr(Instruction.ToUpper, "DOCVARIABLE") <> 0 AndAlso
                       InStr(Instruction.ToUpper, " " & VarName.ToUpper & " ") <> 0 Then
                        Instruction = VarName

                    End If

                    If Instruction.Equals(VarName, StringComparison.CurrentCultureIgnoreCase) = True Then

                        For s As Integer = 0 To sf.ChildElements.Count - 1

                            If sf.ChildElements(s).GetType.Name = "Run" Then
                                Dim Run As Run = CType(sf.ChildElements(s), Run)

                                For r As Integer = 0 To Run.ChildElements.Count - 1

                                    If Run.ChildElements(r).GetType.Name = "Text" Then
                                        Dim t As Text = CType(Run.ChildElements(r), Text)

                                        'Update the value of the run element.
                                        If t.Text.Trim <> "" Then 'Falls sich nicht ein leerzeile ist
                                            t.Text = Value
                                        End If
                                    End If

                                Next

                            End If

                        Next

                    End If

            End Select

        Next

    End Sub

    '30-05-2019
    Public Sub VariableUpdate(ByVal VarName As String, ByVal Value As String)

        Dim mainPart As MainDocumentPart = document.MainDocumentPart

        ' First sets the stored docVar values in the settings part. This part must exist;
        ' DocumentNew creates it for blank documents. Matching is case-insensitive, and every
        ' entry with that name is updated.
        For e As Integer = 0 To mainPart.DocumentSettingsPart.Settings.ChildElements.Count - 1

            If mainPart.DocumentSettingsPart.Settings.ChildElements(e).GetType.Name = "DocumentVariables" Then

                Dim dv As DocumentVariables = mainPart.DocumentSettingsPart.Settings.ChildElements(e)

                For ch As Integer = 0 To dv.ChildElements.Count - 1

                    If dv.ChildElements(ch).GetType.Name = "DocumentVariable" Then

                        Dim el As DocumentVariable = dv.ChildElements(ch)
                        If el.LocalName = "docVar" Then
                            If el.Name.ToString.Equals(VarName, StringComparison.CurrentCultureIgnoreCase) = True Then
                                el.Val.Value = Value 'Value "Val" contains the value of your DocumentVariable which you wish to change.

                            End If
                        End If
                    End If

                Next

            End If

        Next

        ' Then the shown field results in every header and footer part and in the body are
        ' overwritten, so the new value appears without a field update in Word.
        For r As Integer = 0 To mainPart.HeaderParts.Count - 1

            For o As Integer = 0 To mainPart.HeaderParts(r).Header.ChildElements.Count - 1

                VariableUpdate(mainPart.HeaderParts(r).Header.ChildElements(o), VarName, Value)

            Next

        Next

        For h As Integer = 0 To mainPart.FooterParts.Count - 1

            For o As Integer = 0 To mainPart.FooterParts(h).Footer.ChildElements.Count - 1


                VariableUpdate(mainPart.FooterParts(h).Footer.ChildElements(o), VarName, Value)

            Next

        Next


        ' Body children are visited in order; Count and ElementAtOrDefault are the LINQ forms over
        ' the body's child elements.
        For o As Integer = 0 To mainPart.Document.Body.Count - 1

            VariableUpdate(mainPart.Document.Body.ElementAtOrDefault(o), VarName, Value)

        Next


    End Sub

    ''' <summary>
    ''' The six Line… shortcuts differ only in justification (left, centre, both sides) and bold.
    ''' </summary>
    Public Sub LineLeft(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Left, FontSize, False, strText)
    End Sub

    Public Sub LineLeftBold(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Left, FontSize, True, strText)
    End Sub

    Public Sub LineCenter(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Center, FontSize, False, strText)
    End Sub

    Public Sub LineCenterBold(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Center, FontSize, True, strText)
    End Sub

    Public Sub LineJustify(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Both, FontSize, False, strText)
    End Sub

    Public Sub LineJustifyBold(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Both, FontSize, True, strText)
    End Sub

    ''' <summary>
    ''' Writes one paragraph with one run into the body, in front of the section properties. The
    ''' size parameter is in points and stored in half-points, so 12 becomes "24".
    ''' </summary>
    Private Sub LineNew(ByVal Aligment As JustificationValues, ByVal FontSize As Integer, ByVal Bold As Boolean, ByVal strText As String)

        ' A blank line becomes a non-breaking space so the paragraph keeps a run with text.
        If Trim$(strText) = "" Then strText = Chr(160) '04-07-2020

        Dim _runProperties As New RunProperties()

        If Bold Then
            _runProperties.Append(New OpenXmlElement() {
                New Bold()
                })
        Else
            _runProperties.Append(New OpenXmlElement() {})
        End If

        Dim _paragraphProperties As New ParagraphProperties()
        Dim _Justification As New Justification With {.Val = Aligment}

        _paragraphProperties.Append(New OpenXmlElement() {
                        _Justification
                        })

        Dim fontSize1 As New FontSize() With {
                 .Val = CStr(FontSize * 2)
                }

        'FontSize einsetzen
        _runProperties.Append(New OpenXmlElement() {fontSize1})

        Dim _run As New Run()
        _run.Append(New OpenXmlElement() {_runProperties})
        _run.Append(New OpenXmlElement() {New Text(strText)})

        Dim _paragraph As New Paragraph()
        _paragraph.Append(New OpenXmlElement() {_paragraphProperties})
        _paragraph.Append(New OpenXmlElement() {_run})

        BodyAppend(_paragraph)

    End Sub

    ''' <summary>
    ''' Returns True and does nothing when no document is open. On a save error the message is
    ''' returned and the result stays False.
    ''' </summary>
    Public Function DocumentSave(ByRef pErrMessageByRef As String) As Boolean

        DocumentSave = False
        pErrMessageByRef = ""

        If IsNothing(document) Then
            DocumentSave = True
        Else

            Try
                document.MainDocumentPart.Document.Save()
                DocumentSave = True
            Catch ex As Exception
                pErrMessageByRef = ex.Message
            End Try

            ' Disposing closes the package in both cases. With the SDK's default auto-save,
            ' changes in loaded parts such as headers, footers and settings are written then. The
            ' instance needs DocumentNew or DocumentOpen before further use.
            document.Dispose()

        End If
    End Function

    ''' <summary>
    ''' Create document.
    ''' Use DocumentSave also
    ''' </summary>
    ''' <param name="pWordTemplate">pWordTemplate(Full path string)</param>
    ''' <param name="pFileName">pFileName(Full path string)</param>
    ''' <param name="pErrMessageByRef">Return exception error</param>
    ''' <returns>Boolean value true or false</returns>
    Public Function DocumentNew(ByVal pWordTemplate As String, ByVal pFileName As String, ByRef pErrMessageByRef As String) As Boolean

        ' Fresh header and footer flags for the new document, so the first header or footer table
        ' creates its own part again.
        bolDocumentNewFooter = False
        bolDocumentNewHeader = False

        Try

            'Erase existing file
            If System.IO.File.Exists(pFileName) Then
                ' Deleting first lets File.Copy below succeed, since it does not overwrite an
                ' existing target.
                System.IO.File.Delete(pFileName)
            End If

            documentBody = New Body

            ' An empty template path selects the blank-document branch.
            If pWordTemplate <> "" Then 'Eine vorhandene Datei sichern

                System.IO.File.Copy(pWordTemplate, pFileName) 'Here I copy my template word file to savePath location.
                'Next is perform edit operations on savedPath file.

                Dim fo As New FileInfo(pFileName)
                ' A read-only flag copied from the template would stop the file from being opened
                ' for editing.
                If fo.IsReadOnly Then
                    fo.IsReadOnly = False
                    fo.Refresh()
                End If

                'Template öffnen
                document = WordprocessingDocument.Open(pFileName, True)

                'Document in Typ wechseln
                If document.DocumentType = WordprocessingDocumentType.Template Then
                    ' A copied template is switched to document type so the saved file is a normal
                    ' document.
                    document.ChangeDocumentType(WordprocessingDocumentType.Document)
                End If

                mainDocumentPart = document.MainDocumentPart

                ' documentBody receives all later lines and tables: the template's own body, or a
                ' new one appended as the last child of Document. DocumentOpen relies on the body
                ' being the last child.
                If mainDocumentPart.Document.Body Is Nothing Then
                    mainDocumentPart.Document.Append(New OpenXmlElement() {documentBody})
                Else
                    documentBody = mainDocumentPart.Document.Body
                End If

            Else

                ' Blank document: main part, default style, body, section properties and an empty
                ' settings part are created in this order, because StyleCreate needs the main part
                ' and VariableUpdate needs the settings part.
                document = WordprocessingDocument.Create(pFileName, WordprocessingDocumentType.Document)

                mainDocumentPart = document.AddMainDocumentPart()

                mainDocumentPart.Document = New DocumentFormat.OpenXml.Wordprocessing.Document()

                ' Only blank documents get "DefaultStyle", which StyleFont and
                ' StyleSpacingBetweenLines look for. In template copies they act only if the
                ' template's first style has that id.
                StyleCreate("Arial")

                mainDocumentPart.Document.Append(New OpenXmlElement() {documentBody})

                ' Page size in twips: 16838 by 11906 is about 29.7 by 21.0 cm, upright. Landscape
                ' and Portrait swap these values later.
                Dim pageSizeDefinition As New PageSize With {.Orient = PageOrientationValues.Portrait, .Height = CType(16838UI, UInt32Value), .Width = CType(11906UI, UInt32Value)}
                Dim sectionProperties As New SectionProperties()
                sectionProperties.Append(New OpenXmlElement() {pageSizeDefinition})

                ' Document.Body is documentBody here. Later content is inserted in front of the
                ' section properties, which stay the body's last child.
                document.MainDocumentPart.Document.Body.Append(New OpenXmlElement() {sectionProperties})

                'Document property part
                document.MainDocumentPart.AddNewPart(Of DocumentSettingsPart)()
                ' Settings start empty, so VariableUpdate finds no document variables here and
                ' only changes field text.
                document.MainDocumentPart.DocumentSettingsPart.Settings = New Settings()

            End If

            pErrMessageByRef = ""
            DocumentNew = True
        Catch ex As Exception
            pErrMessageByRef = ex.Message
            DocumentNew = False
        End Try

    End Function


    ''' <summary>
    ''' Wordfile in OpenXML open.
    ''' </summary>
    ''' <param name="FileName">FileName to open(string)</param>
    ''' <param name="Message">Return string error exception</param>
    ''' <returns>Boolean value true or false</returns>
    Public Function DocumentOpen(ByVal FileName As String, ByRef Message As String) As Boolean

        ' Open resets the header and footer flags like DocumentNew, so a later footer table
        ' creates a new footer part.
        bolDocumentNewFooter = False
        bolDocumentNewHeader = False

        Try
            Dim fo As New FileInfo(FileName)
            If fo.IsReadOnly Then
                fo.IsReadOnly = False
                fo.Refresh()
            End If

            ' Opened for editing. Any exception, including a missing file, ends in the catch with
            ' False and the message.
            document = WordprocessingDocument.Open(FileName, True)

            ' documentBody is then taken as the last child of Document. If that child is not a
            ' Body, the conversion throws and the method returns False.
            mainDocumentPart = document.MainDocumentPart

            'Die letzte Instanz müsste das Term Body haben (hoffe)
            documentBody = mainDocumentPart.Document.ChildElements(mainDocumentPart.Document.ChildElements.Count - 1)


            Message = ""
            DocumentOpen = True
        Catch ex As Exception
            Message = ex.Message
            DocumentOpen = False
        End Try

    End Function

    ''' <summary>
    ''' Replaces the style definitions with a new part holding one default paragraph style.
    ''' Paragraphs without their own style then use its font, no spacing after, and a line value of
    ''' 240.
    ''' </summary>
    Private Sub StyleCreate(ByVal FontName As String)

        '07-01-2011
        '16-12-2010
        Dim _Style As New Style() With {
          .Type = StyleValues.Paragraph,
          .StyleId = "DefaultStyle",
          .CustomStyle = True,
          .Default = True
        }

        _Style.StyleParagraphProperties = New StyleParagraphProperties
        With _Style.StyleParagraphProperties
            ' Spacing values are in twentieths of a point, and 240 with the default line rule
            ' means single spacing.
            .SpacingBetweenLines = New SpacingBetweenLines With {
                .After = New StringValue With {
                    .Value = "0"
                },
                .Line = New StringValue With {
                    .Value = "240"
                }
            }
        End With

        Dim _runProperties As New StyleRunProperties()


        _runProperties.Append(New OpenXmlElement() {
           New RunFonts With {.Ascii = FontName, .HighAnsi = FontName}
           })

        _Style.Append(New OpenXmlElement() {_runProperties})

        Dim stylePart As StyleDefinitionsPart = document.MainDocumentPart.StyleDefinitionsPart

        ' A new style part is always added, so the value read just before is not used.
        stylePart = document.MainDocumentPart.AddNewPart(Of StyleDefinitionsPart)()
        Dim root As New Styles()
        ' Saving an empty Styles root into the part gives stylePart.Styles an element that the
        ' style can be appended to.
        root.Save(stylePart)

        stylePart.Styles.Append(New OpenXmlElement() {
                              _Style
        })

    End Sub

    ''' <summary>
    ''' Only the first style element is checked. It is "DefaultStyle" in blank documents, whose
    ''' RunFonts this changes for ASCII and high-ANSI text.
    ''' </summary>
    Public Sub StyleFont(ByVal FontName As String)

        '07-01-2011 Funktioniert
        If document.MainDocumentPart.StyleDefinitionsPart.Styles.Any Then
            Dim _Style As Style = document.MainDocumentPart.StyleDefinitionsPart.Styles.ElementAtOrDefault(0)

            If _Style.StyleId = "DefaultStyle" Then
                _Style.StyleRunProperties.RunFonts.Ascii = FontName
                _Style.StyleRunProperties.RunFonts.HighAnsi = FontName
            End If

        End If

    End Sub

    Sub StyleSpacingBetweenLines(pPoint As Integer)
        If document.MainDocumentPart.StyleDefinitionsPart.Styles.Count > 0 Then
            Dim tStyle As Style = document.MainDocumentPart.StyleDefinitionsPart.Styles.ElementAtOrDefault(0)
            If tStyle.StyleId = "DefaultStyle" Then
                ' Line height is fixed in twentieths of a point: 12 gives 240, so every line is
                ' exactly 12 pt high whatever its font size.
                tStyle.StyleParagraphProperties.SpacingBetweenLines.Line.Value = 20 * pPoint
                tStyle.StyleParagraphProperties.SpacingBetweenLines.LineRule = LineSpacingRuleValues.Exact
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tabelle erstellen
    ''' </summary>
    ''' <param name="FontSize">Schriftgrösse(int)</param>
    ''' <param name="border_weight">Rahmendicke(int)</param>
    ''' <param name="table_width">Breite der Tabelle in Prozent:wert(interger)</param>
    ''' <remarks> #Region "Code aus PapperModul" 28-07-2008 </remarks>
    Public Sub TableNew(ByVal FontSize As Integer, ByVal border_weight As Integer, ByVal table_width As Integer)
        ' Without fixed layout for percentage widths.
        TableNew(FontSize, border_weight, table_width, False)
    End Sub

    ''' <summary>
    ''' Tabelle erstellen
    ''' </summary>
    ''' <param name="FontSize">Schriftgrösse(int)</param>
    ''' <param name="border_weight">Rahmendicke(int)</param>
    ''' <param name="table_width">Breite der Tabelle in Prozent:wert(interger)</param>
    ''' <param name="TableLayoutValuesFixed">TableLayoutValues Fixed(Boolean)</param>
    ''' <remarks>#Region "Code aus PapperModul" 19-10-2017</remarks>
    Public Sub TableNew(ByVal FontSize As Integer, ByVal border_weight As Integer, ByVal table_width As Integer, ByVal TableLayoutValuesFixed As Boolean)
        Dim tblPr1 As New TableProperties()

        Dim tableWidth1 As New TableWidth()
        Dim tableBorders1 As New TableBorders()

        '05-01-2021
        _TableFontSize = FontSize

        ' table_width -1 gives auto width with fixed layout, 0 gives plain auto width, and any
        ' other value is a percentage.
        If table_width = -1 Then 'Automatisch
            tableWidth1.Type = TableWidthUnitValues.Auto
            tableWidth1.Width = 0

            tblPr1.TableLayout = New TableLayout With {.Type = TableLayoutValues.Fixed}

        ElseIf table_width = 0 Then
            ' Auto width with width 0 lets Word size the table from its content.
            tableWidth1.Type = TableWidthUnitValues.Auto
            tableWidth1.Width = 0

        Else


            'benutzerdefiniert
            tableWidth1.Width = (table_width * 5000) / 100
            ' Percent widths are stored in fiftieths of a percent: 80 gives 4000 and 33 gives
            ' 1650.
            tableWidth1.Type = TableWidthUnitValues.Pct
            If TableLayoutValuesFixed Then
                tblPr1.TableLayout = New TableLayout With {.Type = TableLayoutValues.Fixed}
            End If
        End If

        ' All six border kinds follow one rule: weight 0 gives no border, and any other weight a
        ' single line.
        Dim topBorder1 As New TopBorder()
        If border_weight = 0 Then
            topBorder1.Val = BorderValues.None
        Else
            topBorder1.Val = BorderValues.Single
        End If
        ' Sizes are in eighths of a point, so weight 4 gives 20, that is 2.5 pt. Weight 0 gives 0.
        topBorder1.Size = border_weight * 5

        Dim bottomBorder1 As New BottomBorder()
        If border_weight = 0 Then
            bottomBorder1.Val = BorderValues.None
        Else
            bottomBorder1.Val = BorderValues.Single
        End If
        bottomBorder1.Size = border_weight * 5

        Dim leftBorder1 As New LeftBorder()
        If border_weight = 0 Then
            leftBorder1.Val = BorderValues.None
        Else
            leftBorder1.Val = BorderValues.Single
        End If
        leftBorder1.Size = border_weight * 5

        Dim rightBorder1 As New RightBorder()
        If border_weight = 0 Then
            rightBorder1.Val = BorderValues.None
        Else
            rightBorder1.Val = BorderValues.Single
        End If
        rightBorder1.Size = border_weight * 5

        Dim insideHorizontalBorder1 As New InsideHorizontalBorder()
        If border_weight = 0 Then
            insideHorizontalBorder1.Val = BorderValues.None
        Else
            insideHorizontalBorder1.Val = BorderValues.Single
        End If
        insideHorizontalBorder1.Size = border_weight * 5

        Dim insideVerticalBorder1 As New InsideVerticalBorder()
        If border_weight = 0 Then
            insideVerticalBorder1.Val = BorderValues.None
        Else
            insideVerticalBorder1.Val = BorderValues.Single
        End If

        insideVerticalBorder1.Size = border_weight * 5

        ' The borders are appended in the order the table-borders schema expects: top, bottom,
        ' left, right, inside horizontal, inside vertical.
        tableBorders1.Append(New OpenXmlElement() {topBorder1})
        tableBorders1.Append(New OpenXmlElement() {bottomBorder1})
        tableBorders1.Append(New OpenXmlElement() {leftBorder1})
        tableBorders1.Append(New OpenXmlElement() {rightBorder1})
        tableBorders1.Append(New OpenXmlElement() {insideHorizontalBorder1})
        tableBorders1.Append(New OpenXmlElement() {insideVerticalBorder1})

        tblPr1.Append(New OpenXmlElement() {tableWidth1})
        tblPr1.Append(New OpenXmlElement() {tableBorders1})

        ' Default cell padding: no top or bottom margin and 68 twips (about 0.12 cm) left and
        ' right. TableMargin replaces this whole element later.
        tblPr1.TableCellMarginDefault = New TableCellMarginDefault() With {
            .TopMargin = New TopMargin With {.Type = TableWidthUnitValues.Dxa, .Width = 0},
            .BottomMargin = New BottomMargin With {.Type = TableWidthUnitValues.Dxa, .Width = 0},
            .TableCellLeftMargin = New TableCellLeftMargin With {.Type = TableWidthValues.Dxa, .Width = 68},
            .TableCellRightMargin = New TableCellRightMargin With {.Type = TableWidthValues.Dxa, .Width = 68}
        }

        ' A new table drops the reference to any earlier Actualtable; a table not yet placed with
        ' TableSave or its header or footer forms is lost.
        Actualtable = New Table()

        Actualtable.Append(New OpenXmlElement() {tblPr1})

    End Sub

    ''' <summary>
    ''' Inserts Actualtable into the body before the section properties. The same table object can
    ''' only be placed once; start the next table with TableNew.
    ''' </summary>
    Public Sub TableSave()
        BodyAppend(Actualtable)
    End Sub

#Region "Formatierung aufgrund der Version 1.3.0.0 von OpenXML"

    ''' <summary>
    ''' Prepares the first header part to receive tables. If the document has none, one is created
    ''' and linked to every section properties element directly under the body.
    ''' </summary>
    Private Sub DocumentNewHeader()

        bolDocumentNewHeader = True
        ' Parts that already exist, for example in a template, are kept together with their
        ' references. Only their first part's content is replaced below.
        If mainDocumentPart.HeaderParts.FirstOrDefault Is Nothing Then
            mainDocumentPart.DeleteParts(mainDocumentPart.HeaderParts)
            Dim relID As String = mainDocumentPart.GetIdOfPart(mainDocumentPart.AddNewPart(Of HeaderPart)())
            ' Any existing header references are removed and the new one is put first, because
            ' references must lead the section properties. With no type set it is the default
            ' header.
            For Each s As SectionProperties In mainDocumentPart.Document.Body.Elements(Of SectionProperties)()
                s.RemoveAllChildren(Of HeaderReference)()
                Dim headerReference As HeaderReference = New HeaderReference()
                headerReference.Id = New StringValue(relID)
                s.PrependChild(Of HeaderReference)(headerReference)
            Next

        End If

        ' Save the header.
        Dim header As Header = New Header()
        ' Saving a new Header into the first header part replaces its root, so the header starts
        ' empty before tables are appended.
        header.Save(mainDocumentPart.HeaderParts.FirstOrDefault)

    End Sub

    ''' <summary>
    ''' The first call sets up the header; later calls append further tables to the same header
    ''' part.
    ''' </summary>
    Public Sub TableSaveAsHeader()
        If Not bolDocumentNewHeader Then
            DocumentNewHeader()
        End If
        ' HeaderParts(0) is the part prepared by DocumentNewHeader, or the first existing one.
        mainDocumentPart.HeaderParts(0).Header.Append(New OpenXmlElement() {Actualtable})
    End Sub

    ''' <summary>
    ''' The first call after DocumentNew or DocumentOpen creates the footer; later calls append
    ''' further tables to that footer.
    ''' </summary>
    Public Sub TableSaveAsFooter()
        If Not bolDocumentNewFooter Then
            DocumentNewFooter()
        End If
        mainDocumentPart.FooterParts(0).Footer.Append(New OpenXmlElement() {Actualtable})
    End Sub

    ''' <summary>
    ''' Unlike the header path, every existing footer part is deleted and one new part is added, so
    ''' template footers are dropped the first time a footer is used.
    ''' </summary>
    Private Sub DocumentNewFooter()

        bolDocumentNewFooter = True
        mainDocumentPart.DeleteParts(mainDocumentPart.FooterParts)
        Dim relID As String = mainDocumentPart.GetIdOfPart(mainDocumentPart.AddNewPart(Of FooterPart)())

        ' Only section properties that are direct body children are relinked. Sections ending
        ' inside paragraph properties keep their old references.
        For Each s As SectionProperties In mainDocumentPart.Document.Body.Elements(Of SectionProperties)()
            s.RemoveAllChildren(Of FooterReference)()
            Dim footerReference As FooterReference = New FooterReference()
            footerReference.Id = New StringValue(relID)
            s.PrependChild(Of FooterReference)(footerReference)
        Next

        ' Save the footer.
        Dim Footer As Footer = New Footer()
        Footer.Save(mainDocumentPart.FooterParts.FirstOrDefault)

    End Sub

#End Region

    ''' <summary>
    ''' Plain row without bold, repeated header or keep-with-next. The created row is not returned.
    ''' </summary>
    Public Sub TableAddRow(ByVal ParamArray pa() As OpenXmlElement)
        TableAddRow(False, False, False, pa)
    End Sub

    ''' <summary>
    ''' Builds a row whose properties always forbid splitting across pages, optionally marks it as a
    ''' repeated header row, formats the given cells, then appends it to Actualtable. TableNew must
    ''' have run first.
    ''' </summary>
    Public Function TableAddRow(ByVal Bold As Boolean, ByVal TableHeader As Boolean, ByVal KeepNext As Boolean, ByVal ParamArray pa() As OpenXmlElement) As TableRow

        Dim tr As New TableRow


        ' CantSplit and TableHeader belong in the row properties, where TableRowRemoveSplit and
        ' TableLastRowHeight look for them.
        Dim trp As New TableRowProperties
        ' CantSplit is always added. TableRowRemoveSplit removes it when a row may break across a
        ' page.
        trp.Append(New OpenXmlElement() {New CantSplit})

        ' A header row is repeated at the top of each page the table runs onto.
        If TableHeader Then 'Oberbegrunzung hinzufügen (01-08-2019)

            trp.Append(New OpenXmlElement() {New TableHeader})

        End If
        tr.Append(New OpenXmlElement() {trp})

        ' Only direct child paragraphs of each passed cell are changed. KeepNext keeps the row's
        ' text on the same page as the next paragraph, which keeps rows together.
        If KeepNext Or Bold Then 'Oberbegrunzung hinzufügen (01-08-2019)

            For e As Integer = 0 To UBound(pa)
                Dim param As OpenXmlElement = pa(e)

                For c As Integer = 0 To param.ChildElements.Count - 1

                    If param.ChildElements(c).GetType.Name = "Paragraph" Then
                        Dim p As Paragraph = param.ChildElements(c)

                        If KeepNext Then
                            ' Only paragraphs that already have properties get KeepNext. CellText
                            ' always creates them.
                            If p.ParagraphProperties IsNot Nothing Then
                                p.ParagraphProperties.KeepNext = New KeepNext
                            End If
                        End If

                        For r As Integer = 0 To p.ChildElements.Count - 1 'Durchsuchen des Paragraphen nach Runs

                            If p.ChildElements(r).GetType.Name = "Run" Then

                                If Bold Then
                                    ' Bold needs existing run properties, which CellText and the
                                    ' picture builders always create.
                                    CType(CType(p.ChildElements(r), Run).RunProperties, RunProperties).Bold = New Bold
                                End If

                            End If

                        Next

                        p = Nothing

                    End If

                Next

                param = Nothing

            Next

        End If

        ' Cells are appended after the row properties, in the order given.
        tr.Append(pa)

        Actualtable.Append(New OpenXmlElement() {tr})

        Return tr

    End Function

    ''' <summary>
    ''' Walks backwards so removing an element does not shift the indexes still to be checked.
    ''' </summary>
    Public Shared Sub TableRowRemoveSplit(ByRef tr As TableRow)

        If tr.TableRowProperties Is Nothing Then Exit Sub
        For e As Integer = tr.TableRowProperties.ChildElements.Count - 1 To 0 Step -1
            If tr.TableRowProperties.ChildElements(e).GetType.Name = "CantSplit" Then
                tr.TableRowProperties.ChildElements(e).Remove()
            End If
        Next


    End Sub

    ''' <summary>
    ''' Must follow TableAddRow, because LastChild is the most recent row and the height goes into
    ''' its row properties. Example: 0.5 cm gives 283 twips of exact height.
    ''' </summary>
    Public Sub TableLastRowHeight(ByVal HeightofRowInCm As Double)

        ' Exact height rule: Word keeps this height even when the content is taller.
        Dim tableRowHeight1 As New TableRowHeight() With {
            .HeightType = HeightRuleValues.Exact,
            .Val = dxa(HeightofRowInCm)
         }

        '20-02-2017
        CType(Actualtable.LastChild, TableRow).TableRowProperties.Append(New OpenXmlElement() {tableRowHeight1})

    End Sub

    ''' <summary>
    ''' Adds a diagonal text watermark to every existing header part. Without header parts nothing
    ''' is added, so call it after TableSaveAsHeader or on a template with headers. Each call
    ''' appends another watermark.
    ''' </summary>
    Public Sub WaterMarkAdd(strText As String, Opacity As String)

        For Each hp In document.MainDocumentPart.HeaderParts
            ' Create a block-level structured document text object. 
            Dim structuredDocumentTagBlock As SdtBlock = New SdtBlock()

            ' Create properties for the structured document text object. 
            Dim structuredDocumentTagProperties As SdtProperties = New SdtProperties()

            Dim structuredDocumentTagId As SdtId = New SdtId() With {
                .Val = CType(87908844, Int32Value)
             }

            Dim structuredDocumentPartObject As SdtContentDocPartObject = New SdtContentDocPartObject()

            ' The block is a content control in the watermark building-block gallery, and its
            ' unique flag is set.
            Dim documentPartGallery As DocPartGallery = New DocPartGallery() With {
                .Val = "Watermarks"
            }

            Dim docPartUnique As DocPartUnique = New DocPartUnique()
            structuredDocumentPartObject.Append(documentPartGallery)
            structuredDocumentPartObject.Append(docPartUnique)

            structuredDocumentTagProperties.Append(structuredDocumentTagId)
            structuredDocumentTagProperties.Append(structuredDocumentPartObject)

            ' Create a structured document text content block.
            Dim structuredDocumentTagContentBlock As SdtContentBlock = New SdtContentBlock()
            Dim paragraph73 As Paragraph = New Paragraph With {
                .RsidParagraphAddition = CType("00656E18", HexBinaryValue),
                .RsidRunAdditionDefault = CType("00656E18", HexBinaryValue)
            }
            Dim paragraphProperties1 As ParagraphProperties = New ParagraphProperties()
            Dim paragraphStyleId11 As ParagraphStyleId = New ParagraphStyleId() With {
                .Val = "Header"
            }

            paragraphProperties1.Append(paragraphStyleId11)

            ' Two half-points: the watermark paragraph's own mark is 1 pt high, so it barely adds
            ' to the header height.
            Dim fontSize22 As FontSize = New FontSize() With {
                .Val = CType(2, String)
            }

            Dim paragraphMarkRunProperties1 As RunProperties = New RunProperties() With {
                .FontSize = fontSize22
            }

            paragraphProperties1.Append(paragraphMarkRunProperties1)

            Dim run70 As Run = New Run()

            Dim runProperties76 As RunProperties = New RunProperties()
            Dim noProof3 As NoProof = New NoProof()
            Dim languages2 As Languages = New Languages() With {
                .EastAsia = "zh-TW"
            }

            runProperties76.Append(noProof3)
            runProperties76.Append(languages2)

            Dim picture14 As Picture = New Picture()

            ' The shape type defines a text-path shape. The shape below refers to it by "#"
            ' followed by this id, so both ids must stay the same.
            Dim shapetype4 As DocumentFormat.OpenXml.Vml.Shapetype = New DocumentFormat.OpenXml.Vml.Shapetype() With {
                .Id = CType("_x0000_t136", StringValue),
                .CoordinateSize = CType("21600,21600", StringValue),
                .OptionalNumber = CType(136, Int32Value),
                .Adjustment = CType("10800", StringValue),
                .EdgePath = CType("m@7,l@8,m@5,21600l@6,21600e", StringValue)
            }
            Dim formulas4 As Formulas = New Formulas()
            Dim formula28 As Formula = New Formula() With {
                .Equation = "sum #0 0 10800"
            }
            Dim formula29 As Formula = New Formula() With {
                .Equation = "prod #0 2 1"
            }
            Dim formula30 As Formula = New Formula() With {
                .Equation = "sum 21600 0 @1"
            }
            Dim formula31 As Formula = New Formula() With {
                .Equation = "sum 0 0 @2"
            }
            Dim formula32 As Formula = New Formula() With {
                .Equation = "sum 21600 0 @3"
            }
            Dim formula33 As Formula = New Formula() With {
                .Equation = "if @0 @3 0"
            }
            Dim formula34 As Formula = New Formula() With {
                .Equation = "if @0 21600 @1"
            }
            Dim formula35 As Formula = New Formula() With {
                .Equation = "if @0 0 @2"
            }
            Dim formula36 As Formula = New Formula() With {
                .Equation = "if @0 @4 21600"
            }
            Dim formula37 As Formula = New Formula() With {
                .Equation = "mid @5 @6"
            }
            Dim formula38 As Formula = New Formula() With {
                .Equation = "mid @8 @5"
            }
            Dim formula39 As Formula = New Formula() With {
                .Equation = "mid @7 @8"
            }
            Dim formula40 As Formula = New Formula() With {
                .Equation = "mid @6 @7"
            }
            Dim formula41 As Formula = New Formula() With {
                .Equation = "sum @6 0 @5"
            }

            formulas4.Append(formula28)
            formulas4.Append(formula29)
            formulas4.Append(formula30)
            formulas4.Append(formula31)
            formulas4.Append(formula32)
            formulas4.Append(formula33)
            formulas4.Append(formula34)
            formulas4.Append(formula35)
            formulas4.Append(formula36)
            formulas4.Append(formula37)
            formulas4.Append(formula38)
            formulas4.Append(formula39)
            formulas4.Append(formula40)
            formulas4.Append(formula41)
            Dim path4 As DocumentFormat.OpenXml.Vml.Path = New DocumentFormat.OpenXml.Vml.Path() With {
                .AllowTextPath = CType(True, TrueFalseValue),
                .ConnectionPointType = ConnectValues.Custom,
                .ConnectionPoints = "@9,0;@10,10800;@11,21600;@12,10800",
                .ConnectAngles = "270,180,90,0"
            }

            ' The text path is switched on and fitted to the shape, so the text stretches to the
            ' shape size whatever font size is set.
            Dim textPath3 As TextPath = New TextPath() With {
                .[On] = True,
                .FitShape = True
            }
            Dim shapeHandles4 As ShapeHandles = New ShapeHandles()
            Dim shapeHandle4 As ShapeHandle = New ShapeHandle() With {
                .Position = "#0,bottomRight",
                .XRange = "6629,14971"
            }

            shapeHandles4.Append(shapeHandle4)
            Dim lock7 As DocumentFormat.OpenXml.Vml.Office.Lock = New DocumentFormat.OpenXml.Vml.Office.Lock() With {
                .Extension = DocumentFormat.OpenXml.Vml.ExtensionHandlingBehaviorValues.Edit,
                .TextLock = CType(True, TrueFalseValue),
                .ShapeType = CType(True, TrueFalseValue)
            }

            shapetype4.Append(formulas4)
            shapetype4.Append(path4)
            shapetype4.Append(textPath3)
            shapetype4.Append(shapeHandles4)
            shapetype4.Append(lock7)

            ' Absolute shape centred on the margin, rotated 315 degrees, silver and without
            ' outline; its negative z-index places it behind the page text.
            Dim shape8 As DocumentFormat.OpenXml.Vml.Shape = New DocumentFormat.OpenXml.Vml.Shape() With {
                .Id = "PowerPlusWaterMarkObject357476642",
                .Style = "position:absolute;left:0;text-align:left;margin-left:0;margin-top:0;width:527.85pt;height:131.95pt;rotation:315;z-index:-251656192;mso-position-horizontal:center;mso-position-horizontal-relative:margin;mso-position-vertical:center;mso-position-vertical-relative:margin",
                .OptionalString = "_x0000_s2049",
                .AllowInCell = CType(False, TrueFalseValue),
                .FillColor = "silver",
                .Stroked = CType(False, TrueFalseValue),
                .Type = "#_x0000_t136"
            }

            ' Opacity is passed through unchanged as the VML fill opacity string.
            Dim verticalTextAlignmentFill1 As DocumentFormat.OpenXml.Vml.Fill = New DocumentFormat.OpenXml.Vml.Fill() With {
                .Opacity = Opacity
            }
            ' The shown text comes from strText.
            Dim textPath5 As TextPath = New TextPath() With {
                .Style = "font-family:""Calibri"";font-size:1pt",
                .[String] = strText
                }

            ' Wrapping is anchored to the margin, matching the margin-relative position in the
            ' style.
            Dim textWrap1 As DocumentFormat.OpenXml.Vml.Wordprocessing.TextWrap = New DocumentFormat.OpenXml.Vml.Wordprocessing.TextWrap() With {
                .AnchorX = DocumentFormat.OpenXml.Vml.Wordprocessing.HorizontalAnchorValues.Margin,
                .AnchorY = DocumentFormat.OpenXml.Vml.Wordprocessing.VerticalAnchorValues.Margin
                }

            shape8.Append(verticalTextAlignmentFill1)
            shape8.Append(textPath5)
            shape8.Append(textWrap1)

            picture14.Append(shapetype4)
            picture14.Append(shape8)

            run70.Append(runProperties76)
            run70.Append(picture14)

            paragraph73.Append(paragraphProperties1)
            paragraph73.Append(run70)
            structuredDocumentTagContentBlock.Append(paragraph73)
            structuredDocumentTagBlock.Append(structuredDocumentTagProperties)
            structuredDocumentTagBlock.Append(structuredDocumentTagContentBlock)

            ' Appended after whatever content the header already has.
            hp.Header.Append(structuredDocumentTagBlock)
        Next
    End Sub

    ''' <summary>
    ''' Adds a background shading to the cell properties. Only "Grey" and "Olive" get a fill,
    ''' matched case-sensitively; for any other name a shading without fill is still appended.
    ''' </summary>
    Public Function SetColor(ByVal ColorName As String, ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)

                ' Clear pattern with automatic colour, so only the fill colour shows.
                Dim sh = New Shading With {
                    .Val = ShadingPatternValues.Clear,
                    .Color = AutomaticColorValues.Auto.ToString
                }

                Select Case ColorName
                    Case "Grey"
                        sh.Fill = "E8E8E8"
                    Case "Olive"
                        sh.Fill = "CAFF70"
                End Select

                ' Appended, not replaced, so every call adds another Shading element to the cell
                ' properties.
                tcp.Append(New OpenXmlElement() {sh})

            End If
        Next
        Return tc

    End Function

    ''' <summary>
    ''' Marks the cell as the first of a vertical merge. Cells below it in the same column continue
    ''' the merge through SetVerticalMergeCupled.
    ''' </summary>
    Public Function SetVerticalMergeStart(ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)

                Dim sh = New VerticalMerge With {.Val = MergedCellValues.Restart}

                tcp.Append(New OpenXmlElement() {sh})

            End If
        Next
        Return tc

    End Function

    ''' <summary>
    ''' Marks the cell as a continuation of the vertical merge above it. The cell must already have
    ''' cell properties or nothing is marked.
    ''' </summary>
    Public Function SetVerticalMergeCupled(ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)

                ' A VerticalMerge without a value means the merge continues from the cell above.
                Dim sh = New VerticalMerge

                tcp.Append(New OpenXmlElement() {sh})

            End If

        Next

        ' Adds an empty paragraph, because a table cell must contain at least one paragraph; a
        ' cell that already has one gets a second.
        Dim sp As New Paragraph

        tc.Append(New OpenXmlElement() {sp})

        Return tc

    End Function

    ''' <summary>
    ''' Text reads from bottom to top and flows left to right, turning it 90 degrees anticlockwise.
    ''' </summary>
    Public Function SetVertical(ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)

                Dim sh = New TextDirection With {.Val = TextDirectionValues.BottomToTopLeftToRight}

                tcp.Append(New OpenXmlElement() {sh})

            End If
        Next
        Return tc

    End Function

    ''' <summary>
    ''' Shortcut with border size 1, which is one eighth of a point.
    ''' </summary>
    Public Function SetBorders(ByVal TopBottomLeftRight As String, ByVal tc As TableCell) As TableCell
        SetBorders = SetBorders(TopBottomLeftRight, 1, tc)
    End Function

    ''' <summary>
    ''' Each character of the code sets one side in the order top, bottom, left, right: "1" single,
    ''' "2" dashed, "3" dotted, anything else none. Example: "1203" gives single top, dashed bottom,
    ''' no left, dotted right.
    ''' </summary>
    Public Function SetBorders(ByVal TopBottomLeftRight As String, ByVal Size As Integer, ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)

                '1. Oben
                Dim topBorder = New TopBorder()
                ' Mid on a position past the end gives an empty string, so "1" alone gives only a
                ' top border.
                Select Case Mid$(TopBottomLeftRight, 1, 1)
                    Case "1" 'Large
                        topBorder.Val = BorderValues.Single
                    Case "2" 'Dash
                        topBorder.Val = BorderValues.Dashed
                    Case "3" 'Punkt
                        topBorder.Val = BorderValues.Dotted
                    Case Else
                        topBorder.Val = BorderValues.None
                End Select

                ' Size is in eighths of a point for all four sides: 4 gives a 0.5 pt line.
                topBorder.Size = CType(Size, UInt32)

                '2. Unten
                Dim bottomBorder = New BottomBorder()
                Select Case Mid(TopBottomLeftRight, 2, 1)
                    Case "1" 'Large
                        bottomBorder.Val = BorderValues.Single
                    Case "2" 'Dash
                        bottomBorder.Val = BorderValues.Dashed
                    Case "3" 'Punkt
                        bottomBorder.Val = BorderValues.Dotted
                    Case Else
                        bottomBorder.Val = BorderValues.None
                End Select
                bottomBorder.Size = CType(Size, UInt32)

                '3. Left
                Dim leftBorder = New LeftBorder()
                Select Case Mid(TopBottomLeftRight, 3, 1)
                    Case "1" 'Large
                        leftBorder.Val = BorderValues.Single
                    Case "2" 'Dash
                        leftBorder.Val = BorderValues.Dashed
                    Case "3" 'Punkt
                        leftBorder.Val = BorderValues.Dotted
                    Case Else
                        leftBorder.Val = BorderValues.None
                End Select
                leftBorder.Size = CType(Size, UInt32)

                '4. Right
                Dim rightBorder = New RightBorder()
                Select Case Mid(TopBottomLeftRight, 4, 1)
                    Case "1" 'Large
                        rightBorder.Val = BorderValues.Single
                    Case "2" 'Dash
                        rightBorder.Val = BorderValues.Dashed
                    Case "3" 'Punkt
                        rightBorder.Val = BorderValues.Dotted
                    Case Else
                        rightBorder.Val = BorderValues.None
                End Select
                rightBorder.Size = CType(Size, UInt32)

                ' The four borders are assigned through the TableCellBorders property, so a later
                ' call replaces earlier cell borders instead of adding more.
                Dim tblBorders As New TableCellBorders()

                tblBorders.Append(New OpenXmlElement() {topBorder})
                tblBorders.Append(New OpenXmlElement() {bottomBorder})
                tblBorders.Append(New OpenXmlElement() {leftBorder})
                tblBorders.Append(New OpenXmlElement() {rightBorder})

                '21-03-2019
                tcp.TableCellBorders = tblBorders

            End If
        Next
        Return tc

    End Function

    ''' <summary>
    ''' Sets the number of grid columns the cell spans, replacing any earlier span. With 3 the cell
    ''' takes three columns, and the row needs two fewer cells.
    ''' </summary>
    Public Function SetMerge(ByVal Merge As Integer, ByVal tc As TableCell) As TableCell


        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)

                Dim gs As New GridSpan With {.Val = Merge}

                tcp.GridSpan = gs

            End If

        Next
        Return tc

    End Function

    ''' <summary>
    ''' Needs the vertical alignment element that CellText, CellTextPicture1 and CreateTableSeiteVon
    ''' always create; it is changed in place to top alignment.
    ''' </summary>
    Public Function SetVerticalAlignmentTop(ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)
                tcp.TableCellVerticalAlignment.Val = TableVerticalAlignmentValues.Top
            End If

        Next
        Return tc

    End Function

    ''' <summary>
    ''' Puts a paragraph holding only a page break into the body, in front of the section
    ''' properties.
    ''' </summary>
    Public Sub PageBreak()
        BodyAppend(New Paragraph(
                    New Run(
                    New Break() With {.Type = BreakValues.Page})
                    ))
    End Sub

    ''' <summary>
    ''' The body's section properties must stay its last child, so content goes in front of them.
    ''' </summary>
    Private Sub BodyAppend(ByVal element As OpenXmlElement)
        ' Only section properties that are direct body children are found; the last one holds the
        ' final section.
        Dim sectPr As SectionProperties = documentBody.Elements(Of SectionProperties)().LastOrDefault()
        ' A body without section properties, such as one opened with DocumentOpen that has none,
        ' simply gets the element at its end.
        If sectPr Is Nothing Then
            documentBody.Append(New OpenXmlElement() {element})
        Else
            documentBody.InsertBefore(element, sectPr)
        End If
    End Sub

    ''' <summary>
    ''' Cell width as a percentage of the table, in fiftieths of a percent: 25 gives 1250. Each call
    ''' appends another width element.
    ''' </summary>
    Public Function SetWidth(ByVal Percent As Decimal, ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)

                ' Convert.ToInt32 rounds half values to the even number, so 12.51 percent gives
                ' 625.5, stored as 626.
                Dim tableCellWidth1 As New TableCellWidth() With {
                  .Width = Convert.ToInt32(Percent * 5000 / 100),
                  .Type = TableWidthUnitValues.Pct
                  }

                tcp.Append(New OpenXmlElement() {tableCellWidth1})

            End If

        Next

        Return tc

    End Function

    ''' <summary>
    ''' Sets landscape on every page size in the body's direct section properties and always swaps
    ''' width and height. Portrait 11906 by 16838 becomes 16838 by 11906, and a second call swaps
    ''' them back.
    ''' </summary>
    Public Sub Landscape()

        Dim body As Body = document.MainDocumentPart.Document.Body

        'Alle SectionProperties durchsuchen nach PageSize
        For sp As Integer = 0 To body.ChildElements.Count - 1
            If body.ChildElements(sp).GetType.Name = "SectionProperties" Then
                Dim secprop As SectionProperties = body.ChildElements(sp)

                For ps As Integer = 0 To secprop.ChildElements.Count - 1
                    If secprop.ChildElements(ps).GetType.Name = "PageSize" Then
                        Dim pagesize As PageSize = body.ChildElements(sp).ChildElements(ps)
                        pagesize.Orient = PageOrientationValues.Landscape

                        '26.07.2022
                        'Zähler werden nicht geändert
                        '13-11-2017
                        Dim Height As Long = pagesize.Height
                        ' Width is copied before the stored height overwrites it, using the Long
                        ' copy.
                        pagesize.Height = pagesize.Width
                        pagesize.Width = Height

                    End If
                Next
                secprop = Nothing
            End If
        Next

        body = Nothing

    End Sub

    ''' <summary>
    ''' Width and height are swapped only when the page is wider than high, so a portrait page
    ''' stays as it is.
    ''' </summary>
    Public Sub Portrait()

        Dim body As Body = document.MainDocumentPart.Document.Body

        'Alle SectionProperties durchsuchen nach PageSize
        For sp As Integer = 0 To body.ChildElements.Count - 1
            If body.ChildElements(sp).GetType.Name = "SectionProperties" Then
                Dim secprop As SectionProperties = body.ChildElements(sp)

                For ps As Integer = 0 To secprop.ChildElements.Count - 1
                    If secprop.ChildElements(ps).GetType.Name = "PageSize" Then
                        Dim pagesize As PageSize = body.ChildElements(sp).ChildElements(ps)
                        ' The orientation is always set to portrait, and the size is swapped only
                        ' when it is wider than high.
                        pagesize.Orient = PageOrientationValues.Portrait
                        '13-11-2017
                        If pagesize.Width.Value > pagesize.Height.Value Then
                            Dim Height As Long = pagesize.Height
                            pagesize.Height = pagesize.Width
                            pagesize.Width = Height
                        End If
                    End If
                Next
                secprop = Nothing
            End If
        Next

        body = Nothing

    End Sub

    '13-11-2017
    ''' <summary>
    ''' Tabelle einrücken
    ''' </summary>
    ''' <param name="TopInCm">Abstand von oben</param>
    ''' <param name="BottomInCm">Abstand von unten</param>
    ''' <param name="LeftInCm">Abstand von links</param>
    ''' <param name="RightInCm">Abstand von rechts</param>
    Public Sub TableMargin(ByVal TopInCm As Double, ByVal BottomInCm As Double, ByVal LeftInCm As Double, ByVal RightInCm As Double)

        ' Builds new default cell margins for Actualtable. A negative value leaves that side out,
        ' and because the whole element is replaced, the 68-twip side margins from TableNew are
        ' lost for any left-out side.
        Dim tcm As New TableCellMarginDefault

        With tcm

            ' Example: LeftInCm 0.2 gives 113 twips, while -1 leaves the left margin off.
            If LeftInCm >= 0 Then
                .TableCellLeftMargin = New TableCellLeftMargin With {.Type = TableWidthValues.Dxa, .Width = dxa(LeftInCm)}
            End If

            If RightInCm >= 0 Then
                .TableCellRightMargin = New TableCellRightMargin With {.Type = TableWidthValues.Dxa, .Width = dxa(RightInCm)}
            End If

            If TopInCm >= 0 Then
                .TopMargin = New TopMargin With {.Type = TableWidthUnitValues.Dxa, .Width = dxa(TopInCm)}
            End If

            If BottomInCm >= 0 Then
                .BottomMargin = New BottomMargin With {.Type = TableWidthUnitValues.Dxa, .Width = dxa(BottomInCm)}
            End If

        End With

        ' Only the table's direct properties element is changed, so TableNew must have run first.
        For e As Integer = 0 To Actualtable.ChildElements.Count - 1
            If Actualtable.ChildElements(e).GetType.Name = "TableProperties" Then
                Dim tp As TableProperties = Actualtable.ChildElements(e)

                tp.TableCellMarginDefault = tcm


            End If

        Next

    End Sub

    ''' <summary>
    ''' Converts centimetres to twips, twentieths of a point, with 72 points per inch and 2.54 cm
    ''' per inch. 1 cm gives 566.93, stored as 567; 2.5 cm gives 1417.
    ''' </summary>
    Private Shared Function dxa(ByVal widthInCm As Double) As Integer

        ' Assigning the Double to an Integer rounds to the nearest whole twip, with halves going
        ' to the even number.
        dxa = widthInCm * 20 * 72 / 2.54 'Umrechnung von Cm in Twips

    End Function

    '22-04-2019
    Public Function CreateTableSeiteVon(ByVal _Aligment As JustificationValues, ByVal _Bold As Boolean) As TableCell

        ' Builds a cell showing the current page and the page count as PAGE and NUMPAGES fields
        ' joined by " / ", aligned as asked and sized from the table font.
        Dim _tableCell As New TableCell()

        Dim _tableCellProperties As New TableCellProperties()


        Dim tableCellVerticalAlignment1 As New TableCellVerticalAlignment() With {.Val = TableVerticalAlignmentValues.Center}
        _tableCellProperties.Append(New OpenXmlElement() {tableCellVerticalAlignment1})
        _tableCell.Append(New OpenXmlElement() {_tableCellProperties})

        Dim paragraphProperties1 As New ParagraphProperties()

        Dim justification1 As Justification
        justification1 = New Justification With {.Val = _Aligment}

        paragraphProperties1.Append(New OpenXmlElement() {justification1})

        Dim paragraph1 As New Paragraph()
        paragraph1.Append(New OpenXmlElement() {paragraphProperties1})


        ' Select Case 1 always takes Case 1, so no leading word is added before the page number.
        Select Case 1
            Case 0
                paragraph1.Append(New OpenXmlElement() {FieldCell("Seite" & Chr(160))})
            Case 1
        End Select

        ' Each field holds a run showing "1" as its cached result until Word recomputes the
        ' fields.
        Dim simpleField1 As SimpleField = New SimpleField() With {.Instruction = StringValue.FromString("PAGE \* MERGEFORMAT")}
        simpleField1.Append(New OpenXmlElement() {FieldCell("1")})
        paragraph1.Append(New OpenXmlElement() {simpleField1})


        ' Again Case 1: the separator is a slash with non-breaking spaces on both sides, so page 2
        ' of 5 shows as "2 / 5" and does not wrap.
        Select Case 1
            Case 0
                paragraph1.Append(New OpenXmlElement() {FieldCell(Chr(160) & "von" & Chr(160))})
            Case 1
                paragraph1.Append(New OpenXmlElement() {FieldCell(Chr(160) & "/" & Chr(160))})
        End Select

        simpleField1 = New SimpleField() With {.Instruction = StringValue.FromString("NUMPAGES \* MERGEFORMAT")}   'Codefeld erstellenPage #
        simpleField1.Append(New OpenXmlElement() {FieldCell("1")})
        paragraph1.Append(New OpenXmlElement() {simpleField1})

        '26-05-2021
        Dim fontSize1 As FontSize
        ' Every run and the first run of each field get the table font size, a fresh element each
        ' time so no element has two parents: 9 pt gives "18". Bold is added when asked.
        For e As Integer = 0 To paragraph1.ChildElements.Count - 1
            fontSize1 = New FontSize() With {.Val = CStr(_TableFontSize * 2)}
            Select Case paragraph1.ChildElements(e).GetType.Name
                Case "Run"
                    CType(paragraph1.ChildElements(e), Run).RunProperties.FontSize = fontSize1
                    If _Bold Then
                        CType(paragraph1.ChildElements(e), Run).RunProperties.Bold = New Bold
                    End If
                Case "SimpleField"
                    ' The first child of each field is the run made by FieldCell, whose run
                    ' properties always exist.
                    CType(CType(paragraph1.ChildElements(e), SimpleField).ChildElements(0), Run).RunProperties.FontSize = fontSize1
                    If _Bold Then
                        CType(CType(paragraph1.ChildElements(e), SimpleField).ChildElements(0), Run).RunProperties.Bold = New Bold
                    End If
            End Select
        Next

        _tableCell.Append(New OpenXmlElement() {paragraph1})

        Return _tableCell

    End Function

    ''' <summary>
    ''' Run for field results and separators. NoProof keeps spelling and grammar marks off this
    ''' text.
    ''' </summary>
    Private Shared Function FieldCell(ByVal text As String) As Run

        Dim run6 As New Run

        Dim runProperties20 As New RunProperties()
        Dim noProof3 As New NoProof()

        runProperties20.Append(New OpenXmlElement() {noProof3})

        Dim text6 As New Text(text)

        run6.Append(New OpenXmlElement() {runProperties20})
        run6.Append(New OpenXmlElement() {text6})

        Return run6

    End Function

    ''' <summary>
    ''' Ohne Preprüfung
    ''' </summary>
    ''' <param name="parastyleid">Stylename</param>
    ''' <remarks></remarks>
    Public Sub StyleWrite1(ByVal parastyleid As String)

        ' Gives every paragraph that is a direct body child the style id when it has none yet,
        ' creating paragraph properties where needed. Paragraphs in tables, headers and footers
        ' are not touched.
        For e As Integer = 0 To documentBody.ChildElements.Count - 1

            Select Case documentBody.ChildElements(e).GetType.Name
                Case "Paragraph"
                    Dim pphp As ParagraphProperties = CType(documentBody.ChildElements(e), Paragraph).ParagraphProperties
                    If pphp Is Nothing Then
                        pphp = New ParagraphProperties()
                        CType(documentBody.ChildElements(e), Paragraph).ParagraphProperties = pphp
                    End If
                    If pphp.ParagraphStyleId Is Nothing Then
                        pphp.ParagraphStyleId = New ParagraphStyleId With {.Val = parastyleid}
                    End If
            End Select

        Next

    End Sub

    ''' <summary>
    ''' Creates a picture cell whose image part belongs to the footer. Because the relationship id
    ''' is valid only in that footer part, the cell must end up in a footer table placed with
    ''' TableSaveAsFooter.
    ''' </summary>
    Public Function CellTextPictureFooter(ByVal pFileData() As Byte, ByVal pImageType As PartTypeInfo) As TableCell

        If Not bolDocumentNewFooter Then
            DocumentNewFooter()
        End If

        ' The first footer picture or footer table after opening creates the new footer part,
        ' replacing existing footers.
        Dim imagePart As ImagePart = mainDocumentPart.FooterParts(0).Footer.FooterPart.AddImagePart(pImageType)

        imagePart.FeedData(New MemoryStream(pFileData, 0, pFileData.Length))

        Dim width As Integer
        Dim height As Integer

        Dim image As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(pFileData, 0, pFileData.Length))

        ' Pixels divided by dots per inch give inches, and 914400 EMU make one inch: 300 px at 150
        ' dpi gives 2 inches, 1828800 EMU.
        width = image.Width / (image.HorizontalResolution) * 914400

        height = image.Height / (image.VerticalResolution) * 914400

        image.Dispose()

        ' No page-width or size limit is applied to footer pictures.
        Return CellTextPicture1(mainDocumentPart.FooterParts(0).Footer.FooterPart.GetIdOfPart(imagePart), width, height)

    End Function

    ''' <summary>
    ''' No size limits: the picture is only fitted to the text width of the page.
    ''' </summary>
    Public Function CellTextPicture(ByVal FileData() As Byte, ByVal ImageType As PartTypeInfo) As TableCell
        Return CellTextPicture(FileData, ImageType, 0, 0)
    End Function

    '28-11-2018
    Public Function CellTextPicture(ByVal FileData() As Byte, ByVal ImageType As PartTypeInfo, ByVal maxWidth As Integer, ByVal maxLenght As Integer) As TableCell

        ' An empty or one-byte array gives an empty centred cell instead of a picture.
        If UBound(FileData) <= 0 Then
            Return CellCenter("")
        End If

        Dim imagePart As ImagePart

        Dim width As Integer
        Dim height As Integer

        Dim image As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(FileData, 0, FileData.Length))

        ' Size from pixels and resolution in EMU: 1200 by 600 px at 96 dpi gives 11430000 by
        ' 5715000.
        width = image.Width / (image.HorizontalResolution) * 914400

        height = image.Height / (image.VerticalResolution) * 914400

        image.Dispose()

        'Die Seitenbreite bestimmen
        Dim PageWidth As Double = 0
        Dim PageMargin As Double = 0

        ' Page width and left plus right margins in twips are read from the body's direct section
        ' properties; when there are several, the last one wins.
        For e As Integer = 0 To document.MainDocumentPart.Document.Body.ChildElements.Count - 1
            If document.MainDocumentPart.Document.Body.ChildElements(e).GetType.Name = "SectionProperties" Then
                Dim sectionProps As SectionProperties = document.MainDocumentPart.Document.Body.ChildElements(e)
                For ps As Integer = 0 To sectionProps.ChildElements.Count - 1
                    Select Case sectionProps.ChildElements(ps).GetType.Name
                        Case "PageSize"
                            PageWidth = CType(sectionProps.ChildElements(ps), PageSize).Width
                        Case "PageMargin"
                            PageMargin = CDbl(CType(sectionProps.ChildElements(ps), PageMargin).Left.Value) + CDbl(CType(sectionProps.ChildElements(ps), PageMargin).Right.Value)
                    End Select
                Next
                sectionProps = Nothing
            End If
        Next

        ' Comparing a Double with Nothing tests against 0, so the page limit applies only when
        ' page width and margins were both found and nonzero.
        If PageWidth <> Nothing And PageMargin <> Nothing Then
            ' Twips to EMU is a factor of 635: 11906 minus 2268 of margins gives 9638 twips, or
            ' 6120130 EMU. A wider picture is scaled down with its aspect ratio kept, so 11430000
            ' by 5715000 becomes 6120130 by 3060065.
            PageWidth = (PageWidth - PageMargin) * 914400 / 72 / 20
            If width > PageWidth Then
                height = height * PageWidth / width
                width = PageWidth
            End If
        End If

        ' maxWidth and maxLenght are in hundredths of an inch, 0 meaning no limit, and are applied
        ' in this order, keeping the aspect ratio each time. Example: 6120130 by 3060065 with
        ' maxWidth 300 becomes 2743200 by 1371600.
        If maxWidth <> Nothing AndAlso maxWidth < (width / 914400 * 100) Then
            '28-11-2018
            height = ((height / width) * maxWidth * 914400) / 100
            width = maxWidth * 914400L / 100
        End If

        '10-01-2019
        If maxLenght <> Nothing AndAlso maxLenght < (height / 914400 * 100) Then
            '28-11-2018
            width = ((width / height) * maxLenght * 914400) / 100
            height = maxLenght * 914400L / 100
        End If


        'Image addieren
        imagePart = mainDocumentPart.AddImagePart(ImageType) 'Wegen neuen Version von OPXML werden bei jedem ZielDocument die Bilder neu beladen

        ' A new image part is added to the main part on every call, so the same bytes used twice
        ' are stored twice. The cell belongs in the body.
        imagePart.FeedData(New MemoryStream(FileData, 0, FileData.Length))

        ' The id of the new part ties the drawing to this image.
        CellTextPicture = CellTextPicture1(mainDocumentPart.GetIdOfPart(imagePart), width, height)

    End Function

    ''' <summary>
    ''' Scales by Scale percent of the natural size, with no page-width limit: 50 halves both sides.
    ''' </summary>
    Public Function CellTextPicture(ByVal Scale As Integer, ByVal FileData() As Byte, ByVal ImageType As PartTypeInfo) As TableCell

        If UBound(FileData) <= 0 Then
            Return CellCenter("")
        End If

        Dim width As Integer
        Dim height As Integer

        Dim image As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(FileData, 0, FileData.Length))

        width = image.Width / (image.HorizontalResolution) * 914400

        height = image.Height / (image.VerticalResolution) * 914400

        image.Dispose()

        ' Integer times Integer divided by Integer with "/" is a Double in VB, rounded when stored
        ' back.
        width = width * Scale / 100
        height = height * Scale / 100

        'Image addieren
        Dim imagePart As ImagePart = mainDocumentPart.AddImagePart(ImageType)

        ' The image goes into the main part, so this cell belongs in the body, not in a header or
        ' footer.
        imagePart.FeedData(New MemoryStream(FileData, 0, FileData.Length))

        Return CellTextPicture1(mainDocumentPart.GetIdOfPart(imagePart), width, height)

    End Function

    ''' <summary>
    ''' Wraps an inline DrawingML picture in a centred paragraph inside a vertically centred cell.
    ''' The relationship id must belong to the part where the cell will end up, and width and height
    ''' are in EMU.
    ''' </summary>
    Private Function CellTextPicture1(ByVal relationshipId As String, ByVal width As Integer, ByVal height As Integer) As TableCell

        Dim _TableCell As New TableCell()
        Dim _TableCellProperties As New TableCellProperties()


        _TableCellProperties.Append(New OpenXmlElement() {
                New TableCellVerticalAlignment() With {.Val = TableVerticalAlignmentValues.Center}
                })

        _TableCell.Append(New OpenXmlElement() {_TableCellProperties})

        ' A run size from the table font keeps the line height of the picture run in line with the
        ' table text.
        Dim _RunProperties As New RunProperties()
        _RunProperties.Append(New OpenXmlElement() {
                New FontSize() With {.Val = CStr(_TableFontSize * 2)}
                })

        ' Raised before use, so each picture made by this instance gets its own id, starting at 1.
        _PictureId += 1UI
        ' The size is written twice, as the inline extent and as the shape's transform extents,
        ' and both receive the same width and height. The blip embeds the image through
        ' relationshipId and stretches it over the whole frame.
        Dim _Drawing As New DocumentFormat.OpenXml.Wordprocessing.Drawing(
                        New DW.Inline(
                            New DW.Extent() With {.Cx = width, .Cy = height},
                            New DW.EffectExtent() With {.LeftEdge = 0L, .TopEdge = 0L, .RightEdge = 0L, .BottomEdge = 0L},
                            New DW.DocProperties() With {.Id = CType(_PictureId, UInt32Value), .Name = "Picture1"},
                            New DW.NonVisualGraphicFrameDrawingProperties(
                              New A.GraphicFrameLocks() With {.NoChangeAspect = True}),
                            New A.Graphic(
                              New A.GraphicData(
                                New PIC.Picture(
                                  New PIC.NonVisualPictureProperties(
                                    New PIC.NonVisualDrawingProperties() With {
                                      .Id = CType(0UI, UInt32Value),
                                      .Name = "Koala.jpg"
                                    },
                                    New PIC.NonVisualPictureDrawingProperties()),
                                  New PIC.BlipFill(
                                    New A.Blip(
                                      New A.BlipExtensionList(
                                        New A.BlipExtension() With {.Uri = "{28A0092B-C50C-407E-A947-70E740481C1C}"}
                                      )
                                      ) With {
                                        .Embed = relationshipId,
                                        .CompressionState = A.BlipCompressionValues.Print
                                      },
                                    New A.Stretch(
                                      New A.FillRectangle())),
                                  New PIC.ShapeProperties(
                                    New A.Transform2D(
                                      New A.Offset() With {.X = 0L, .Y = 0L},
                                      New A.Extents() With {.Cx = width, .Cy = height}),
                                    New A.PresetGeometry(
                                      New A.AdjustValueList()
                                    ) With {.Preset = A.ShapeTypeValues.Rectangle}))
                              ) With {.Uri = "http://schemas.openxmlformats.org/drawingml/2006/picture"})
                            ) With {
                              .DistanceFromTop = 0UI,
                              .DistanceFromBottom = 0UI,
                              .DistanceFromLeft = 0UI,
                              .DistanceFromRight = 0UI
                            }
                        )

        Dim _Paragraph As New Paragraph()
        Dim _ParagraphProperties As New ParagraphProperties()

        _ParagraphProperties.Append(New OpenXmlElement() {
                New Justification() With {.Val = JustificationValues.Center}
                })

        _Paragraph.Append(New OpenXmlElement() {_ParagraphProperties})

        Dim _Run As New Run(New OpenXmlElement() {_Drawing})
        ' Run properties are put in front of the drawing because they must be the run's first
        ' child.
        _Run.PrependChild(_RunProperties)

        _Paragraph.Append(New OpenXmlElement() {_Run})

        _TableCell.Append(New OpenXmlElement() {_Paragraph})

        Return _TableCell

    End Function

    ''' <summary>
    ''' Breite des letzten Elementes in cm
    ''' </summary>
    ''' <param name="WithInCm"></param>
    ''' <param name="tc"></param>
    Public Function SetWidthCm(ByVal WithInCm As Double, ByVal tc As TableCell) As TableCell

        For e As Integer = 0 To tc.ChildElements.Count - 1

            If tc.ChildElements(e).GetType.Name = "TableCellProperties" Then
                Dim tcp As TableCellProperties = tc.ChildElements(e)

                ' Width is given in twips from centimetres: 3 cm gives 1701. Each call appends
                ' another width element to the cell properties.
                Dim tableCellWidth1 As New TableCellWidth() With {
                  .Width = dxa(WithInCm),
                  .Type = TableWidthUnitValues.Dxa
                  }

                tcp.Append(New OpenXmlElement() {tableCellWidth1})

            End If

        Next

        Return tc

    End Function

End Class
