''' <summary>
''' Written for the build: ValvaLia's wait form is RalraRix's WaitForm (032_RalraRix/src/WaitForm.vb, a progress
''' panel), which needs 012_DevExpress's ProgressPanel in the stand-in. Until it is linked here (then this file goes),
''' ValvaLia.WaitForm is the plain wait form, the name WaitFormDialog and 013_LanreTo's callers use.
''' </summary>
Public Class WaitForm
    Inherits DevExpress.XtraWaitForm.WaitForm
End Class
