/*
 * Adapts a LabelControl to the keyboard indicator behavior, whose only output is the text it
 * writes into the label. Register maps the control and behavior pair to a factory creating one
 * source per label.
 */
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors;
using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors.Behaviors {

    [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
    public class KeyboardIndicatorBehaviorSourceForLabelControl : IKeyboardIndicatorBehaviorSource, IBehaviorSource, IDisposable {
        LabelControl source;

        public static void Register() {
            BehaviorManager.Register<LabelControl, KeyboardIndicatorBehavior, KeyboardIndicatorBehaviorSourceForLabelControl>(source => new KeyboardIndicatorBehaviorSourceForLabelControl(source));
        }

        public KeyboardIndicatorBehaviorSourceForLabelControl(LabelControl source) {
            this.source = source;
        }

        void IDisposable.Dispose() {
            this.source = null;
            GC.SuppressFinalize(this);
        }


        string IKeyboardIndicatorBehaviorSource.Text
        {
            set
            {
                // AllowHtmlString is left as it is, so whether markup renders depends on the
                // label's own setting.
                this.source.Text = value;
            }
        }
    }
}
