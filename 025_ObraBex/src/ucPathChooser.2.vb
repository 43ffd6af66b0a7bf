Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class ucPathChooser

    Inherits XtraUserControl










































    ' Handle the ContextMenuStrip control's Opening event.
End Class
