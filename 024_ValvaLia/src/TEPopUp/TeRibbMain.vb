' Declares only a delegate type in the TEPopUp namespace, to which any Sub taking one String
' argument, named isAlwaysVisible, and returning nothing can be bound.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports CalbeTra
Imports DevExpress.Office.Utils
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Fields
Imports DevExpress.XtraRichEdit.Export
Imports DevExpress.XtraRichEdit.Model
Namespace TEPopUp
Public Delegate Sub RemoveMailItem(ByVal isAlwaysVisible As String)
End Namespace
