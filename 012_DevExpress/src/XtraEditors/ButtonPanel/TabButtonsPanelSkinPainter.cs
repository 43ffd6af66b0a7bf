/*
 * Supplies skin-drawn tab-button painters. Each painter receives the skin provider that was given
 * to the constructor and is exposed through Provider.
 */
using DevExpress.Skins;

namespace DevExpress.XtraEditors.ButtonPanel {
    public class TabButtonsPanelSkinPainter : BaseTabButtonsPanelPainter {
        ISkinProvider providerCore;
        public TabButtonsPanelSkinPainter(ISkinProvider provider) {
            this.providerCore = provider;
        }
        public ISkinProvider Provider { get { return providerCore; } }
        /// <summary>
        /// A new painter is created on each call, all of them sharing the same provider.
        /// </summary>
        public override BaseButtonPainter GetButtonPainter() {
            return new TabButtonSkinPainter(Provider);
        }
    }
}
