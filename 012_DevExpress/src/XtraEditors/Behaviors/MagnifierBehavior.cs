/*
 * Defines the magnifier behavior and its property set. In the constructor chain, each shorter
 * overload fills one more default: zoom 2.0, close on mouse click, no clipboard color picking, RGB
 * format, and no pixel grid. The longest overload writes every value into Properties. Clone and
 * the static Create methods use the same parameter order. The properties class supplies
 * editor-button image options as the image source and lists its values in that same order for
 * serialization.
 */
using DevExpress.Utils;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors.Controls;
using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors.Behaviors {
    [DisplayName("Magnifier Behavior")]
	public sealed class MagnifierBehavior : MagnifierBehaviorBase<IMagnifierBehaviorSource, MagnifierBehaviorProperties> {
		/// <summary>
		/// Without image options, the behavior keeps the EditorButtonImageOptions default that
		/// MagnifierBehaviorProperties registers in its constructor.
		/// </summary>
		public MagnifierBehavior(Type MagnifierBehaviorSourceType) : this(MagnifierBehaviorSourceType, null) { }
		public MagnifierBehavior(Type MagnifierBehaviorSourceType, ImageOptions imageOptions) : this(MagnifierBehaviorSourceType, imageOptions, 2.0f) { }
		public MagnifierBehavior(Type MagnifierBehaviorSourceType, ImageOptions imageOptions, float initialZoomFactor) : this(MagnifierBehaviorSourceType, imageOptions, initialZoomFactor, true) { }
		public MagnifierBehavior(Type MagnifierBehaviorSourceType, ImageOptions imageOptions, float initialZoomFactor, bool closeOnMouseClick) : this(MagnifierBehaviorSourceType, imageOptions, initialZoomFactor, closeOnMouseClick, false) { }
		public MagnifierBehavior(Type MagnifierBehaviorSourceType, ImageOptions imageOptions, float initialZoomFactor, bool closeOnMouseClick, bool pickColorToClipboard) : this(MagnifierBehaviorSourceType, imageOptions, initialZoomFactor, closeOnMouseClick, pickColorToClipboard, ColorFormat.RGB) { }
		public MagnifierBehavior(Type MagnifierBehaviorSourceType, ImageOptions imageOptions, float initialZoomFactor, bool closeOnMouseClick, bool pickColorToClipboard, ColorFormat colorFormat) : this(MagnifierBehaviorSourceType, imageOptions, initialZoomFactor, closeOnMouseClick, pickColorToClipboard, colorFormat, false) { }
		public MagnifierBehavior(Type MagnifierBehaviorSourceType, ImageOptions imageOptions, float initialZoomFactor, bool closeOnMouseClick, bool pickColorToClipboard, ColorFormat colorFormat, bool showPixelGrid) : base(MagnifierBehaviorSourceType) {
			// All initial settings are written between BeginUpdate and CancelUpdate, so they form
			// one bracketed batch.
			Properties.BeginUpdate();
			// A null imageOptions leaves the default image options untouched rather than assigning
			// from null.
			if(imageOptions != null) {
				Properties.ImageOptions.Assign(imageOptions);
			}
			Properties.InitialZoomFactor = initialZoomFactor;
			Properties.CloseOnMouseClick = closeOnMouseClick;
			Properties.PickColorToClipboard = pickColorToClipboard;
			Properties.ColorFormat = colorFormat;
			Properties.ShowPixelGrid = showPixelGrid;
			Properties.CancelUpdate();
		}
		protected sealed override Behavior Clone() {
			// Passes the source type and every current setting to the longest constructor, so the
			// clone starts with the same values.
			return new MagnifierBehavior(BehaviorSourceType, Properties.ImageOptions, Properties.InitialZoomFactor, Properties.CloseOnMouseClick, Properties.PickColorToClipboard, Properties.ColorFormat, Properties.ShowPixelGrid);
		}
		protected sealed override BehaviorProperties CreateProperties() {
			return new MagnifierBehaviorProperties();
		}
		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public static MagnifierBehavior Create(Type MagnifierBehaviorSourceType, ImageOptions imageOptions, float initialZoomFactor, bool allowCloseOnMouseClick, bool allowPickColorToClipboard, ColorFormat colorFormat) {
			// Goes through Behavior.Create with the arguments in constructor order; this overload
			// always passes false for showPixelGrid.
			return (MagnifierBehavior)Behavior.Create(typeof(MagnifierBehavior), MagnifierBehaviorSourceType, imageOptions, initialZoomFactor, allowCloseOnMouseClick, allowPickColorToClipboard, colorFormat, false);
		}
		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public static MagnifierBehavior Create(Type MagnifierBehaviorSourceType, ImageOptions imageOptions, float initialZoomFactor, bool allowCloseOnMouseClick, bool allowPickColorToClipboard, ColorFormat colorFormat, bool showPixelGrid) {
			return (MagnifierBehavior)Behavior.Create(typeof(MagnifierBehavior), MagnifierBehaviorSourceType, imageOptions, initialZoomFactor, allowCloseOnMouseClick, allowPickColorToClipboard, colorFormat, showPixelGrid);
		}
	}
	public sealed class MagnifierBehaviorProperties : MagnifierBehaviorPropertiesBase {
		public MagnifierBehaviorProperties() {
			// Registers a fresh EditorButtonImageOptions as the default value under the
			// ImageOptions key that the getter below reads with GetValue.
			SetDefaultValueCore(nameof(ImageOptions), new EditorButtonImageOptions());
		}
		[
		Description(""),
		DXCategory("Options")
		]
		public EditorButtonImageOptions ImageOptions { get { return GetValue<EditorButtonImageOptions>(nameof(ImageOptions)); } }
		/// <summary>
		/// Hands the editor-button options to the base class through the general ImageOptions type.
		/// </summary>
		protected override ImageOptions ImageOptionsCore { get { return ImageOptions; } }
		protected sealed override Utils.Base.IBaseProperties CloneCore() {
			return new MagnifierBehaviorProperties();
		}
		protected override object[] GetSerializerParameters() {
			// The order matches the MagnifierBehavior constructor parameters after the source
			// type, so keep the two in step if either changes.
			return new object[] { ImageOptions, InitialZoomFactor, CloseOnMouseClick, PickColorToClipboard, ColorFormat, ShowPixelGrid };
		}
	}
}
