/*
 * Paints the tab navigation button panel. A skin background is drawn behind the buttons first. The
 * buttons are then drawn with a tab navigation button painter, with pressed buttons drawn last so
 * they sit on top. CalcButtonState turns selection, hover, press, check and enabled flags into the
 * state each button is drawn with.
 */
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
using System;
using System.Collections.Generic;
using System.Linq;

namespace DevExpress.XtraEditors.ButtonPanel {
    public class TabNavigationButtonsPanelSkinPainter : BaseButtonsPanelSkinPainter {
        public TabNavigationButtonsPanelSkinPainter(ISkinProvider provider) : base(provider) {
        }

        public override void DrawObject(ObjectInfoArgs e) {
            DrawNavigationButtonsBackground(e);
            base.DrawObject(e);
        }

        /// <summary>
        /// Does nothing unless the args are a TabNavigationButtonsPanelViewInfo and the skin has
        /// the data navigator element.
        /// </summary>
        private void DrawNavigationButtonsBackground(ObjectInfoArgs e) {
            TabNavigationButtonsPanelViewInfo viewInfo = e as TabNavigationButtonsPanelViewInfo;
            if (viewInfo == null) return;
            SkinElement backgroundSkinElement = EditorsSkins.GetSkin(this.Provider)[EditorsSkins.SkinInplaceDataNavigator];
            if (backgroundSkinElement == null) return;
            SkinElementInfo skinElementInfo = new SkinElementInfo(backgroundSkinElement, viewInfo.NavButtonsBackgroundBounds);
            ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, skinElementInfo);
        }

        protected override void DrawButtons(GraphicsCache cache, IButtonsPanelViewInfo info) {
            BaseButtonPainter painter = GetButtonPainter();
            if (info.Buttons == null) return;
            // Buttons are painted from last to first, so earlier buttons overlap later ones where
            // they touch.
            for (int i = info.Buttons.Count - 1; i > -1; i--) {
                BaseButtonInfo button = info.Buttons[i];
                button.State = CalcButtonState(button.Button, info.Panel);
                ObjectPainter.DrawObject(cache, painter, button);
            }
            // Pressed or selected buttons are painted a second time, so they appear above their
            // neighbours.
            IEnumerable<BaseButtonInfo> pressedButtons = info.Buttons.Where(buttonInfo => (buttonInfo.State & ObjectState.Pressed) != 0);
            foreach(BaseButtonInfo button in pressedButtons) {
                ObjectPainter.DrawObject(cache, painter, button);
            }
        }
        /// <summary>
        /// A new painter is created on each call.
        /// </summary>
        public override BaseButtonPainter GetButtonPainter() {
            return new TabNavigationButtonSkinPainter(this.Provider);
        }
        /// <summary>
        /// A selected button gets Pressed and returns early, so it never shows Hot. A disabled
        /// button cannot be Hot but can still be Pressed or checked.
        /// </summary>
        public override ObjectState CalcButtonState(IBaseButton button, IButtonsPanel panel) {
            ObjectState state = ObjectState.Normal;
            TabNavigationButtonsPanel tabButtonsPanel = panel as TabNavigationButtonsPanel;
            bool isEnabled = button.Properties.Enabled;
            if(!isEnabled) {
                state |= ObjectState.Disabled;
            }
            if(tabButtonsPanel != null && tabButtonsPanel.SelectedButtons.Contains(button as TabNavigationButton)) {
                state |= ObjectState.Pressed;                
                return state;
            }
            if(button == panel.Handler.HotButton && isEnabled) {
                state |= ObjectState.Hot;
            }
            if(button == panel.Handler.PressedButton) {
                state |= ObjectState.Pressed;
            }
            if(button.IsChecked.HasValue) {
                // A checked button shows as Pressed unless it is a DefaultButton.
                if(button.IsChecked.Value && !(button is DefaultButton)) {
                    state |= ObjectState.Pressed;
                }
            }
            return state;
        }
    }
}
