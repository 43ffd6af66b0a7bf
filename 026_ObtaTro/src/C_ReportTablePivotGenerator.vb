' Declares C_ReportTablePivotGenerator, a class with no members.
Imports ObtaTro.DxReport
Public Class C_ReportTablePivotGenerator

End Class
