/*
 * A checkable button that never takes focus and is drawn by a layout-item skin painter. The one
 * painter instance is both what CreatePainter returns and where the two NotDraw properties are
 * stored, so setting them changes what later paints leave out.
 */
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraReports.Native
{
    [ToolboxItem(false)]
    public class CheckButtonItem : CheckButton
    {
        /// <summary>
        /// Field initializers run before the base constructor, so this painter already exists if
        /// CreatePainter is called during base construction.
        /// </summary>
        CheckButtonItemPainter painter = new CheckButtonItemPainter(ObjectState.Disabled, false);
        [DefaultValue(ObjectState.Disabled)]
        public ObjectState NotDrawButtonState { get { return painter.NotDrawButtonState; } set { painter.NotDrawButtonState = value; } }
        [DefaultValue(false)]
        public bool NotDrawButtonOnNormalState { get { return painter.NotDrawButtonOnNormalState; } set { painter.NotDrawButtonOnNormalState = value; } }
        public CheckButtonItem()
            : base()
        {
            // With Selectable cleared the button does not take keyboard focus.
            SetStyle(ControlStyles.Selectable, false);
        }
        protected override BaseControlPainter CreatePainter()
        {
            return painter;
        }
        protected override DevExpress.XtraEditors.ViewInfo.BaseStyleControlViewInfo CreateViewInfo()
        {
            return new LayoutItemButtonViewInfo(this);
        }
    }
}
