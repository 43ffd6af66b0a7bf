/*
 * Adapts a LabelControl to the clock behavior so the behavior can write formatted time text into
 * it. Initialize prepares the label for HTML markup without word wrapping, and the HtmlText setter
 * then replaces the text. The default show mode is Full.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors;

namespace DevExpress.XtraEditors.Behaviors {
    [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
    public class ClockBehaviorSourceForLabelControl : IClockBehaviorSource, IBehaviorSource, IDisposable {
        LabelControl source;

        public static void Register() {
            BehaviorManager.Register<LabelControl, ClockBehavior, ClockBehaviorSourceForLabelControl>(source => new ClockBehaviorSourceForLabelControl(source));
        }

        public ClockBehaviorSourceForLabelControl(LabelControl source) {
            this.source = source;
        }

        void IDisposable.Dispose() {
            this.source = null;
            GC.SuppressFinalize(this);
        }

        string IClockBehaviorSource.HtmlText {
            set {
                // HTML rendering is switched on again on every write, so markup still renders even
                // if the flag was cleared after Initialize.
                this.source.AllowHtmlString = true;
                this.source.Text = value;
            }
        }

        DateTimeShowMode IClockBehaviorSource.DefaultShowMode {
            get { return DateTimeShowMode.Full; }
        }

        void IClockBehaviorSource.Initialize() {
            this.source.AllowHtmlString = true;
            this.source.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap;
        }
    }
}
