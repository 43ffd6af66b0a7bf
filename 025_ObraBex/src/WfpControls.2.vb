Imports System.Drawing
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

''' <summary>
''' Shared helpers for the Wfp input controls: fixed sizes, caption layout, required-field
''' marking, triggering the ribbon edit command, save-button focus and the standard context
''' menu.
''' </summary>
Partial Friend Class WfpControls








































End Class
