''' <summary>
''' Selects single-page, fixed-width or best-fit column layout for generated reports.
''' </summary>
Public Enum ReportGeneratorType
    SinglePage = 0
    FixedColumnWidth = 1
    BestFitColumns = 2
End Enum
