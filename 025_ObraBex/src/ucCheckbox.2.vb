Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

''' <summary>
''' Das Checkboxcontrol
''' </summary>
Partial Public Class ucCheckbox
    Inherits DevExpress.XtraEditors.XtraUserControl
#Region "Eigenschaften"



    '20160106















    'Bearbeiten Button nur Disable; kein Focus auf Edit








    'Tabtaste















#End Region

End Class
