/*
 * A toolbar that turns graphic commands into icon buttons inside a stack panel and reports clicks
 * through CommandClick. GenerateCommandButtons rebuilds the panel and a command-to-button map, and
 * SetEnabled uses that map to toggle one button. A command that is not in the map is ignored.
 * Subclasses can override CreateButton or CreateSimpleButton to change how the buttons are built.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;

namespace DevExpress.XtraEditors.ImageEditor {
    [ToolboxItem(false)]
    public class ToolMenuControl : DevExpress.XtraEditors.XtraUserControl {

        /// <summary>
        /// The commands themselves are the keys, so a command listed twice makes Add throw after
        /// its first button is already in the panel.
        /// </summary>
        Dictionary<IGraphicCommand, SimpleButton> cmdButtons = new Dictionary<IGraphicCommand, SimpleButton>();
        public ToolMenuControl() {
            InitializeComponent();
        }
        
        public event EventHandler<IGraphicCommand> CommandClick;
        /// <summary>
        /// A null command is never raised.
        /// </summary>
        public void RaiseCommandClick(IGraphicCommand cmd) {
            if(CommandClick != null && cmd != null) {
                CommandClick(this, cmd);
            }
        }
        /// <summary>
        /// The panel and the map are cleared first, and each click handler captures its own loop
        /// command.
        /// </summary>
        public void GenerateCommandButtons(IList<IGraphicCommand> commands) {
            stackPanel.Controls.Clear();
            cmdButtons.Clear();
            foreach(IGraphicCommand cmd in commands) {
                var btn = CreateButton(cmd.ToolTip, cmd.Image);
                btn.Click += delegate { RaiseCommandClick(cmd); };
                stackPanel.Controls.Add(btn);
                 cmdButtons.Add(cmd, btn);
            }
        }
        public void SetEnabled(IGraphicCommand cmd, bool enabled) {
            SimpleButton btn;
            if(cmdButtons.TryGetValue(cmd, out btn)) {
                btn.Enabled = enabled;
            }
        }
        /// <summary>
        /// Each button shows a 16x16 SVG image centered in a 30x30 button, scaled through
        /// ScaleHelper, and the tooltip text also serves as the accessible name.
        /// </summary>
        protected virtual SimpleButton CreateButton(string tooltip, DevExpress.Utils.Svg.SvgImage image) {
            SimpleButton btn = CreateSimpleButton();
            btn.ShowFocusRectangle = Utils.DefaultBoolean.False;
            btn.PaintStyle = Controls.PaintStyles.Light;
            btn.ImageOptions.SvgImageSize = new Size(16, 16);
            btn.ImageLocation = ImageLocation.MiddleCenter;
            btn.ImageOptions.SvgImage = image;
            btn.SuperTip = new Utils.SuperToolTip();
            btn.SuperTip.Items.Add(tooltip);
            btn.AccessibleName = tooltip;
            btn.Size = ScaleHelper.ScaleSize(new Size(30, 30));
            return btn;
        }
        protected virtual SimpleButton CreateSimpleButton() {
            return new SimpleButton();
        }

        #region Designer
        System.ComponentModel.IContainer components;
        DevExpress.Utils.Layout.StackPanel stackPanel;

        protected override void Dispose(bool disposing) {
            if(disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        void InitializeComponent() {
            this.stackPanel = new DevExpress.Utils.Layout.StackPanel();
            ((System.ComponentModel.ISupportInitialize)(this.stackPanel)).BeginInit();
            this.SuspendLayout();
            // 
            // stackPanel
            // 
            this.stackPanel.AccessibleName = "Menu";
            this.stackPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.stackPanel.Location = new Point(0, 0);
            this.stackPanel.Name = "stackPanel";
            this.stackPanel.Padding = new System.Windows.Forms.Padding(6, 0, 0, 0);
            this.stackPanel.Size = new Size(584, 51);
            this.stackPanel.TabIndex = 0;
            // 
            // ToolMenuControl
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.stackPanel);
            this.Name = "ToolMenuControl";
            this.Size = new Size(584, 51);
            ((System.ComponentModel.ISupportInitialize)(this.stackPanel)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
    /// <summary>
    /// The setter is private, so handlers change the contents of the list rather than replacing it.
    /// </summary>
    public class CustomizeCommandsEventArgs : EventArgs {
        public CustomizeCommandsEventArgs(List<IGraphicCommand> commands) {
            Commands = commands;
        }
        public List<IGraphicCommand> Commands { get; private set; }
    }
}
