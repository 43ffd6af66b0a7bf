' Declares a delegate for a custom button click, taking the parent control and an item ID.
Imports DevExpress.XtraEditors.Controls

Public Delegate Sub ExecuteCustomButonClick(parentControl As Control, Id_Item As Integer)
