Partial Public Class ucAdrTabGemarkung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

End Class
