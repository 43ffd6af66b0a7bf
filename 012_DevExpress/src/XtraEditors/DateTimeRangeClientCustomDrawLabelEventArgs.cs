/*
 * Carries one ruler label to a custom-draw handler, which can read Value, PrevValue, Bounds and
 * Cache, change Text, or set Handled. Appearance is built on first read from OriginalAppearance
 * plus the internal Color and Font, and HasSetAppearance reports whether that has happened.
 */
using System;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
namespace DevExpress.XtraEditors {
    public class DateTimeRangeClientCustomDrawLabelEventArgs : EventArgs {
        AppearanceObject obj;
        public bool Handled { get; set; }
        public GraphicsCache Cache { get; internal set; }
        public string Text { get; set; }
        internal System.Drawing.Font Font { get; set; }
        internal Color Color { get; set; }
        public DateTime Value { get; set; }
        public Nullable<DateTime> PrevValue { get; set; }
        public Rectangle Bounds { get; set; }
        public DateTimeRangeClientRuler Ruler { get; set; }
        internal AppearanceObject OriginalAppearance { get; set; }
        internal bool HasSetAppearance {
            get { return obj != null; }
        }
        public AppearanceObject Appearance {
            get {
                // OriginalAppearance must be set before the first read because the copy is cloned
                // from it; later reads return the same copy.
                if(obj == null) {
                    obj = (AppearanceObject)OriginalAppearance.Clone();
                    obj.ForeColor = Color;
                    obj.Font = Font;
                }
                return obj;
            }
        }
    }
}
