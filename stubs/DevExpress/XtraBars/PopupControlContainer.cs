// Stand-in for the DevExpress library: DevExpress.XtraBars.PopupControlContainer.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
namespace DevExpress.XtraBars
{
    /// <summary>A panel shown as a popup: ShowPopup places it at a screen point over its parent and shows it, HidePopup hides it.</summary>
    public class PopupControlContainer : Panel, ISupportInitialize
    {
        public PopupControlContainer() { Visible = false; }
        public PopupControlContainer(IContainer container) : this() { container?.Add(this); }
        public BarManager Manager { get; set; }
        public new DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        public bool IsPopupOpen { get { return Visible; } }
        public void ShowPopup(BarManager manager, Point screenPos) { ShowPopup(screenPos); }
        public void ShowPopup(Point screenPos)
        {
            if (Parent != null) Location = Parent.PointToClient(screenPos);
            Visible = true;
            BringToFront();
        }
        public void HidePopup() { Visible = false; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
