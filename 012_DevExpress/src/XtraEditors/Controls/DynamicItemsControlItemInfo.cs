/*
 * Holds the layout and paint state of one item in a dynamic items list: its value, display text,
 * bounds, state and chosen appearance. The owning view info sets Value and Text, then calls
 * CalcViewInfo with the item's rectangle, then UpdateState and then UpdateAppearance. The painter
 * later reads Appearance, TextBounds and the background info.
 */
namespace DevExpress.XtraEditors.Controls {
    using System.Windows.Forms;
    using DevExpress.Utils;
    using System.Drawing;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.Registrator;
    using DevExpress.Data;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.Utils.Drawing;

    internal class DynamicItemsControlItemInfo {

        public DynamicItemsControlItemInfo(DynamicItemsControlViewInfo viewInfo) {
            ViewInfo = viewInfo;
        }
        public DynamicItemsControlViewInfo ViewInfo { get; private set; }
        public object Value { get; set; }
        public string Text { get; set; }
        public ObjectState State { get; set; }
        public Rectangle Bounds { get; set; }
        public Rectangle TextBounds { get; set; }
        public AppearanceObject Appearance { get; set; }
        /// <summary>
        /// TextBounds is derived from Bounds, so it is only current after this call.
        /// </summary>
        public void CalcViewInfo(Rectangle bounds) {
            Bounds = bounds;
            TextBounds = CalcTextBounds();
        }
        /// <summary>
        /// Insets Bounds by the view info's ItemPadding. For example, bounds (0,0,100,20) with
        /// padding 3 on every side give (3,3,94,14).
        /// </summary>
        protected Rectangle CalcTextBounds() {
            return new Rectangle(Bounds.X + ViewInfo.ItemPadding.Left,
                Bounds.Y + ViewInfo.ItemPadding.Top,
                Bounds.Width - ViewInfo.ItemPadding.Horizontal,
                Bounds.Height - ViewInfo.ItemPadding.Vertical);
        }
        public DevExpress.Skins.SkinElementInfo GetBackgroundInfo() {
            return ViewInfo.GetItemBackgroundInfo(this);
        }
        /// <summary>
        /// The checks run in order, so later ones win: a selected value under the mouse becomes
        /// Hot, and a disabled value is Disabled whatever else holds. Values are compared by
        /// reference with ==, not with Equals.
        /// </summary>
        protected internal virtual void UpdateState() {
            State = ObjectState.Normal;
            if(Value == ViewInfo.SelectedValue)
                State = ObjectState.Selected;
            if(Value == ViewInfo.HighlightedValue)
                State = ObjectState.Hot;
            if(ViewInfo.IsDisabled(Value))
                State = ObjectState.Disabled;
        }
        /// <summary>
        /// Must follow UpdateState. A state other than these four leaves the previous Appearance in
        /// place.
        /// </summary>
        protected internal virtual void UpdateAppearance() {
            switch(State) {
                case ObjectState.Normal:
                    Appearance = ViewInfo.PaintAppearance;
                    break;
                case ObjectState.Hot:
                    Appearance = ViewInfo.AppearanceHighlight;
                    break;
                case ObjectState.Selected:
                    Appearance = ViewInfo.AppearanceSelected;
                    break;
                case ObjectState.Disabled:
                    Appearance = ViewInfo.AppearanceDisabled;
                    break;
            }
        }
    }
}
