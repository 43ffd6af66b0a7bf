// Stand-in for the DevExpress library: DevExpress.Utils.FlyoutPanel.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    /// <summary>A panel that stays hidden until ShowPopup and hides again on HidePopup.</summary>
    public class FlyoutPanel : Panel, ISupportInitialize
    {
        public FlyoutPanel()
        {
            Visible = false;
            Options = new FlyoutPanelOptions(); Appearance = new AppearanceObject();
            OptionsBeakPanel = new FlyoutPanelBeakPanelOptions(); OptionsButtonPanel = new FlyoutPanelButtonOptions();
            FlyoutPanelState = new FlyoutPanelState(this);
        }
        public FlyoutPanelOptions Options { get; private set; }
        public AppearanceObject Appearance { get; private set; }
        public FlyoutPanelBeakPanelOptions OptionsBeakPanel { get; private set; }
        public FlyoutPanelButtonOptions OptionsButtonPanel { get; private set; }
        public FlyoutPanelState FlyoutPanelState { get; private set; }
        public Control OwnerControl { get; set; }
        /// <summary>
        /// Here it only shows the panel where it sits, whereas DevExpress pops it up beside
        /// OwnerControl as Options.AnchorType says.
        /// </summary>
        public void ShowPopup() { Visible = true; BringToFront(); }
        public void HidePopup() { Visible = false; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
