' Declares the partial form's shared state: an email table, a cancellable background worker that
' reports progress, a closed flag, a list of mail data and localized strings loaded once when the
' form is constructed.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ObneZo.C_VersandMail
Imports ObneZo.C_VersandMail.C_SendMailPersonen
Imports ObneZo.MidetorNGgenglobals
Imports MidetorNGrep.GalleZa
Imports MidetorNGrep.CalneRioCore

Partial Public Class F_VersandMail


    Private dtEmail As New DataTable
    ''' <summary>
    ''' ReportProgress and CancelAsync throw InvalidOperationException unless these two flags are
    ''' set.
    ''' </summary>
    Private bgwEmail As New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
    Private bolClosed As Boolean = False
    Private listMail As New List(Of C_VersandEmailData)

    ''' <summary>
    ''' Collection für ColStrings 
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "1132,1133,1134,1135,3389,3387,3390,3385,1169,3407,795,3392", "")

    ''' <summary>
    ''' The designer's controls exist only after InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
