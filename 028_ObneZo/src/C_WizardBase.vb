''' <summary>
''' Abstract base that leaves starting, advancing, finishing, custom-button handling and button
''' placement on a DevExpress GroupControl to subclasses, which share the counters intForm (starting
''' at -1), intmove (starting at 0) and maxMove.
''' </summary>
Public MustInherit Class C_WizardBase
  Public MustOverride Sub StartWizard()
  Public MustOverride Function NextStep() As Boolean
  Public MustOverride Function FinishWizard() As Boolean
  Protected intForm As Integer = -1
  Protected intmove As Integer = 0
  Protected maxMove As Integer
  Public Finished As Boolean
  Public retAction1 As Integer
  Public MustOverride Sub OnCustomButtonClick(strButtonTag As String)
  Public MustOverride Sub AddButons(ByVal groupControl As DevExpress.XtraEditors.GroupControl, ByVal ucCntrl As BaseWizzardPage)
  Public StartOverAddress As Boolean = True
  Public Property IdKopf() As Integer
End Class
