' Shows one AufgabeItem in a user control whose controls are bound to an AufgabeItemViewModel
' through the DevExpress MVVM context. The constructor builds the controls, binds them, then loads
' localized texts, so bindings exist before any strings are applied.
Imports DevExpress.Utils.MVVM.POCO
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.MVVM
Imports MidetorLocCore
Imports System.Linq.Expressions

Public Class ucAufgabeItemView

    Public Sub New()
        InitializeComponent()
        ' In the designer the method stops here, so neither bindings nor localization run.
        If mvvmContext.IsDesignMode Then Return
        InitializeBindings()

        'LocalizePart ===============================================================================
        C_Loc.LoadFormStrings(Me, True)

        ' The two keys requested here are the same keys used to read the toggle texts below.
        Dim n_lstrings = C_Loc.LoadColString(1, "4660,4661", "")

        With tglCompleted.Properties
            .OffText = n_lstrings("4660")
            .OnText = n_lstrings("4661")
        End With
        'LocalizePart ===============================================================================

    End Sub

    Public Sub InitializeBindings()
        With mvvmContext.OfType(Of AufgabeItemViewModel)

            .BindCommand(btnBack, Sub(x) x.Close())
            .BindCommand(btnSave, Sub(x) x.Save())
            .BindCommand(btnDelete, Sub(x) x.Delete())

            .SetBinding(titleLabel, Function(lbl) lbl.Text, Function(x) x.Title)
            ' Edits made through the binding source call Update on the view model.
            .SetObjectDataSourceBinding(Of AufgabeItem)(aufgabeBindingSource,
                                                         Function(x) x.Item,
                                                         Sub(x) x.Update())
            ' The converter maps between the DatumCompleted value and the toggle's on state.
            .SetBinding(tglCompleted, Function(e) e.IsOn,
                                   Function(x) x.DatumCompleted,
                                   New CalneRio.DateToCheckConverter())

        End With
    End Sub
End Class
