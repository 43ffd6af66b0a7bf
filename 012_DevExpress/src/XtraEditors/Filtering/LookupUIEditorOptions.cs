/*
 * Holds three settings for a lookup filter editor: a non-negative item count, a tri-state search
 * control flag and a tri-state light view flag. Assign copies them from another instance, Reset
 * restores their defaults, and ShouldSerialize reports whether any of them differs from those
 * defaults.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;

namespace DevExpress.XtraEditors.Filtering {
	public class LookupUIEditorOptions : BaseOptions {
		DefaultBoolean showSearchControl = DefaultBoolean.Default;
		int itemCount;
		DefaultBoolean lightView = DefaultBoolean.Default;
		[DefaultValue(0)]
		[Description("")]
		public int ItemCount {
			get { return itemCount; }
			set {
				// Negative values are dropped and the old count is kept; for example, setting -3
				// after 10 leaves 10.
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
		[DefaultValue(DefaultBoolean.Default)]
		[Description("")]
		public DefaultBoolean LightView {
			get { return lightView; }
			set { lightView = value; }
		}
		public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
			base.Assign(options);
			LookupUIEditorOptions opt = options as LookupUIEditorOptions;
			if(opt != null) {
				// Fields are copied directly, skipping the setter check; the source's count is
				// already non-negative because its setter rejects negatives.
				itemCount = opt.itemCount;
				showSearchControl = opt.showSearchControl;
				lightView = opt.lightView;
			}
		}
		protected override bool ShouldSerialize(IComponent owner) {
			// Any one non-default value among the three is enough to serialize the options.
			return base.ShouldSerialize(owner) || showSearchControl != DefaultBoolean.Default || itemCount != 0 || lightView != DefaultBoolean.Default;
		}
		public override void Reset() {
			base.Reset();
			showSearchControl = DefaultBoolean.Default;
			itemCount = 0;
			lightView = DefaultBoolean.Default;
		}
	}
}
