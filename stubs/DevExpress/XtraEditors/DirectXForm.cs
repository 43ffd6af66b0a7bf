// Stand-in for the DevExpress library: DevExpress.XtraEditors.DirectXForm.
using System;
using System.Windows.Forms;
using DevExpress.Utils.Html;

namespace DevExpress.XtraEditors
{
    /// <summary>
    /// A form drawn from an HTML template. The stand-in shows its child controls and one button for
    /// each button element of the template; a click on one raises HtmlElementMouseClick with its id.
    /// </summary>
    public class DirectXForm : XtraForm
    {
        readonly FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 34, FlowDirection = FlowDirection.RightToLeft };

        public HtmlTemplate HtmlTemplate { get; } = new HtmlTemplate();
        public Control.ControlCollection ChildControls => Controls;
        public event EventHandler<DxHtmlElementMouseEventArgs> HtmlElementMouseClick;

        /// <summary>The text shown for a field of the template (${fieldName}).</summary>
        protected virtual string GetHtmlText(string fieldName, DxHtmlElementBase element) { return null; }

        protected override void OnLoad(EventArgs e)
        {
            buttons.Controls.Clear();
            foreach (var b in HtmlTemplate.GetButtons())
            {
                var element = new DxHtmlElementBase(b.Key);
                string text = b.Value;
                if (text.StartsWith("${") && text.EndsWith("}")) text = GetHtmlText(text.Substring(2, text.Length - 3), element) ?? text;
                var button = new Button { Text = text == "" ? b.Key : text, AutoSize = true };
                button.Click += (s, a) => HtmlElementMouseClick?.Invoke(this, new DxHtmlElementMouseEventArgs(element));
                buttons.Controls.Add(button);
            }
            if (buttons.Controls.Count > 0 && buttons.Parent == null) Controls.Add(buttons);
            base.OnLoad(e);
        }
    }
}
