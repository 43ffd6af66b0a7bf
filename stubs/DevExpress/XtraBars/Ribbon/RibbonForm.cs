// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonForm.
using DevExpress.XtraEditors;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonForm : XtraForm
    {
        public DevExpress.Utils.DefaultBoolean AllowFormGlass { get; set; }
        /// <summary>Whether the form (or, for an MDI child, its parent's active child) is the active one.</summary>
        public bool IsActive { get { return ActiveForm == this || (MdiParent != null && MdiParent.ActiveMdiChild == this); } }
        public RibbonControl Ribbon { get; set; }
        public RibbonStatusBar StatusBar { get; set; }
    }
}
