''' <summary>
''' The date editor of ucDate (its designer creates ObraBex.MyDateEdit).
''' Written for the build: the class was missing from the first commit.
''' </summary>
Public Class MyDateEdit
    Inherits DevExpress.XtraEditors.DateEdit
End Class
