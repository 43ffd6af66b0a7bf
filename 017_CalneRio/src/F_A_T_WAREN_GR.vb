Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports JalviVia
Imports ObraBex

#Disable Warning IDE1006 ' Naming Styles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_WAREN_GR
   Inherits DevExpress.XtraBars.Ribbon.RibbonForm

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   Friend WithEvents uccGewichLutro As ucCheckbox
   Friend WithEvents uccGewichAtro As ucCheckbox
   Friend WithEvents uccHolz As ucCheckbox
   ''' <summary>
   ''' These seven editors mirror the seven group editors ending with uccStandart under the Einh
   ''' suffix. The other group flags have no unit counterpart.
   ''' </summary>
   Friend WithEvents uctNummerEinh As ucText
   Friend WithEvents uccUnzulassigEinh As ucCheckbox
   Friend WithEvents ucnLDNREinh As ucNumber
   Friend WithEvents ucnIDEinh As ucNumber
   Friend WithEvents uctLangEinh As ucText
   Friend WithEvents uctKurzEinh As ucText
   Friend WithEvents uccStandartEinh As ucCheckbox
   Friend WithEvents rpExport As Ribbon.RibbonPage
   Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
   Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

   Private bolReadonly As Boolean
   Private gvMem As C_GridView_Menu

   ''' <summary>
   ''' InitializeComponent must run before any control field is touched, because until then every
   ''' WithEvents field is Nothing.
   ''' </summary>
   Public Sub New()

      ' This call is required by the designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.

   End Sub

   'Form overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      ' Components are disposed only on the explicit Dispose path, because on the finalizer path
      ' (disposing False) they may already have been finalized. The container stays Nothing when
      ' no component was placed in it, which is why it is checked first.
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      ' Runs outside the check so that the base form releases its own handles on both paths.
      MyBase.Dispose(disposing)
   End Sub

End Class
#Enable Warning IDE1006 ' Naming Styles
