' Written for the build: the piece of C_ExcelWriter holding CreateStylesheet is not in the repo.
' Cell formats in the order ExcelCell's StyleIndex values expect:
' 0 default (no number format, so FileCell writes text as a shared string), 1 dd.mm.yyyy, 2 "0", 3 "0.0", 4 "0.00", 5 "0.000", 6 "0.0000".
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Spreadsheet

Partial Public Class C_ExcelWriter

    ''' <summary>
    ''' Builds the workbook stylesheet. The custom number format ids start at 164 because
    ''' SpreadsheetML reserves the lower ids for built-in formats; ids 1 and 2 are the built-in "0"
    ''' and "0.00".
    ''' </summary>
    Private Shared Function CreateStylesheet() As Stylesheet
        Dim numFmts As New NumberingFormats(
            New NumberingFormat() With {.NumberFormatId = 164UI, .FormatCode = "dd.mm.yyyy"},
            New NumberingFormat() With {.NumberFormatId = 165UI, .FormatCode = "0.0"},
            New NumberingFormat() With {.NumberFormatId = 166UI, .FormatCode = "0.000"},
            New NumberingFormat() With {.NumberFormatId = 167UI, .FormatCode = "0.0000"})
        ' The Count attribute has to match the four entries above.
        numFmts.Count = 4UI

        ' This entry sets no NumberFormatId, so it stays at index 0 as the default format.
        Dim cellFormats As New CellFormats(New CellFormat() With {.FontId = 0UI, .FillId = 0UI, .BorderId = 0UI, .FormatId = 0UI})
        ' Each id's position in this array plus one gives its StyleIndex. For example, 166 is at
        ' position 4, so StyleIndex 5 uses "0.000".
        For Each id As UInteger In New UInteger() {164UI, 1UI, 165UI, 2UI, 166UI, 167UI}
            cellFormats.Append(New CellFormat() With {.NumberFormatId = id, .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI, .FormatId = 0UI, .ApplyNumberFormat = True})
        Next
        ' The count comes from the children, so it is seven: the default plus the six formats.
        cellFormats.Count = CUInt(cellFormats.ChildElements.Count)

        ' Each cell format refers to font 0, fill 0 and border 0, so each of those collections
        ' needs at least that entry. The children are passed in the order that the stylesheet
        ' schema requires.
        Return New Stylesheet(
            numFmts,
            New Fonts(New Font(New FontSize() With {.Val = 11}, New FontName() With {.Val = "Calibri"})) With {.Count = 1UI},
            New Fills(New Fill(New PatternFill() With {.PatternType = PatternValues.None}),
                      New Fill(New PatternFill() With {.PatternType = PatternValues.Gray125})) With {.Count = 2UI},
            New Borders(New Border(New LeftBorder(), New RightBorder(), New TopBorder(), New BottomBorder(), New DiagonalBorder())) With {.Count = 1UI},
            New CellStyleFormats(New CellFormat() With {.NumberFormatId = 0UI, .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI}) With {.Count = 1UI},
            cellFormats)
    End Function

End Class
