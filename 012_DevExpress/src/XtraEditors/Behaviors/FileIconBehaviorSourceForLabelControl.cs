/*
 * Adapts a LabelControl to the file icon behavior. The label's text serves as the path, its
 * TextChanged event signals path changes, and the icon the behavior supplies is shown through the
 * label's appearance.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors;

namespace DevExpress.XtraEditors.Behaviors {
    
    [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
    public class FileIconBehaviorSourceForLabelControl : IFileIconBehaviorSource, IBehaviorSource, IDisposable {
        LabelControl source;

        public static void Register() {
            BehaviorManager.Register<LabelControl, FileIconBehavior, FileIconBehaviorSourceForLabelControl>(source => new FileIconBehaviorSourceForLabelControl(source));
        }
        public FileIconBehaviorSourceForLabelControl(LabelControl source) {
            this.source =  source;
        }

        void IDisposable.Dispose() {
            this.source = null;
            GC.SuppressFinalize(this);
        }

        System.Drawing.Image IFileIconBehaviorSource.Image {
            set {
                // Does nothing after Dispose, because the control reference is then null.
                if(source == null || source.Appearance == null) return;

                source.Appearance.Image = value;
                // Marks the appearance image as in use and places it to the left of the text,
                // vertically centered.
                source.Appearance.Options.UseImage = true;
                source.ImageAlignToText = ImageAlignToText.LeftCenter;
            }
        }

        string IFileIconBehaviorSource.Path {
            get { return this.source.Text; }
        }

        event EventHandler IFileIconBehaviorSource.PathChanged {
            // Handlers go straight onto the label's TextChanged, so they receive the label as
            // sender.
            add { this.source.TextChanged += value; }
            remove { this.source.TextChanged -= value; }
        }
    }
}
