/*
 * Holds two settings for a date-time range filter editor: a non-negative item count and a
 * tri-state search control flag. Assign copies them, Reset restores their defaults, and
 * ShouldSerialize reports whether either differs from those defaults.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;

namespace DevExpress.XtraEditors.Filtering {
	public class DateTimeRangeUIEditorOptions : BaseOptions {
		DefaultBoolean showSearchControl = DefaultBoolean.Default;
		int itemCount;
		[DefaultValue(0)]
		[Description("")]
		public int ItemCount {
			get { return itemCount; }
			set {
				// Negative values are ignored and the old value is kept; for example, setting -1
				// after 5 leaves 5.
				if(value < 0) return;
				itemCount = value;
			}
		}
		[DefaultValue(DefaultBoolean.Default)]
		[Description("")]
		public DefaultBoolean ShowSearchControl {
			get { return showSearchControl; }
			set { showSearchControl = value; }
		}
		public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
			base.Assign(options);
			DateTimeRangeUIEditorOptions opt = options as DateTimeRangeUIEditorOptions;
			// A source of another options type copies only the base settings.
			if(opt != null) {
				itemCount = opt.ItemCount;
				showSearchControl = opt.showSearchControl;
			}
		}
		protected override bool ShouldSerialize(IComponent owner) {
			// True when either value differs from the defaults that Reset restores and
			// DefaultValue declares.
			return base.ShouldSerialize(owner) || showSearchControl != DefaultBoolean.Default || itemCount != 0;
		}
		public override void Reset() {
			base.Reset();
			showSearchControl = DefaultBoolean.Default;
			itemCount = 0;
		}
	}
}
