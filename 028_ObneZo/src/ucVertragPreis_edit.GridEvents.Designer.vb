Partial Class ucVertragPreis_edit
    Inherits ObneZo.ucBaseVertragPreis_Edit

    Private WithEvents badcPreis As DevExpress.XtraBars.BarAndDockingController
End Class
