/*
 * Defines the mask settings of the picture editor and a context-item view info. Each mask property
 * setter does nothing when the value is unchanged. Otherwise it stores the new value and raises a
 * change notification with the old and new values, which RaiseOnChanged passes on to the owning
 * repository item. Offset, Margin and Size use ShouldSerialize and Reset methods in place of
 * DefaultValue attributes to mark their Empty defaults. Assign writes fields directly, so copying
 * options raises none of the per-property notifications. PictureEditContextItemsViewInfo exposes
 * the base class's hovered item.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Controls {
	[TypeConverter(typeof(PictureEditOptionsMaskConverter))]
	public class PictureEditOptionsMask : BaseOptions {
		/// <summary>
		/// Chains to the parameterless constructor so every default is set before the owner is
		/// stored. Instances built without an owner raise their Changed event but notify no
		/// repository item.
		/// </summary>
		public PictureEditOptionsMask(RepositoryItemPictureEdit owner)
			: this() {
			this.owner = owner;
		}
		/// <summary>
		/// These defaults match the DefaultValue attributes on the properties, for example a corner
		/// radius of 10.
		/// </summary>
		public PictureEditOptionsMask() {
			maskType = PictureEditMaskType.None;
			customMask = null;
			rectCornerRadius = 10;
			maskLayoutMode = PictureEditMaskLayoutMode.Default;
			offset = Point.Empty;
			size = Size.Empty;
			margin = Padding.Empty;
		}
		RepositoryItemPictureEdit owner;
		[
		Description("Gets or sets which mask type is applied."),
		Category("Appearance"),
		DefaultValue(PictureEditMaskType.None),
		RefreshProperties(RefreshProperties.All)
		]
		public PictureEditMaskType MaskType {
			get { return maskType; }
			set {
				// The early return stops repeated assignments of the same mask type from raising
				// change notifications.
				if(MaskType == value) return;
				PictureEditMaskType oldMaskType = MaskType;
				maskType = value;
				OnChanged("MaskType", oldMaskType, value);
			}
		}
		PictureEditMaskType maskType;
		[
		Description("Gets or sets a custom mask, applied to the target image in PictureEditMaskType.Custom mode."),
		Category("Appearance"),
		DefaultValue(null),
		Editor("DevExpress.Utils.Design.DXImageEditor, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor)),
		SupportedMaskOption(SupportedMaskOptionKind.Custom)
		]
		public Image CustomMask {
			get { return customMask; }
			set {
				// Image equality here is reference equality. Assigning the same instance is
				// ignored, while a different instance with identical pixels still raises a change.
				if(CustomMask == value) return;
				Image oldCustomMask = CustomMask;
				customMask = value;
				OnChanged("CustomMask", oldCustomMask, value);
			}
		}
		Image customMask;
		[
		Description("Gets or sets the radius of rounded corners for the RoundedRect mask type (see PictureEditOptionsMask.MaskType)."),
		Category("Appearance"),
		DefaultValue(10),
		SupportedMaskOption(SupportedMaskOptionKind.RoundedRect)
		]
		public int RectCornerRadius {
			get { return rectCornerRadius; }
			set {
				// Negative radii are clamped to 0 before the comparison, so assigning -5 when the
				// radius is already 0 raises no change.
				if(value < 0) value = 0;
				if(RectCornerRadius == value) return;
				int oldRectCornerRadius = RectCornerRadius;
				rectCornerRadius = value;
				OnChanged("RectCornerRadius", oldRectCornerRadius, value);
			}
		}
		int rectCornerRadius;
		[
		Description("Gets or sets how a mask is aligned relative to the target image."),
		Category("Appearance"),
		DefaultValue(PictureEditMaskLayoutMode.Default),
		SupportedMaskOption(SupportedMaskOptionKind.NotNone)
		]
		public PictureEditMaskLayoutMode MaskLayoutMode {
			get { return maskLayoutMode; }
			set {
				if(MaskLayoutMode == value) return;
				PictureEditMaskLayoutMode oldMaskLayoutMode = MaskLayoutMode;
				maskLayoutMode = value;
				OnChanged("MaskLayoutMode", oldMaskLayoutMode, value);
			}
		}
		PictureEditMaskLayoutMode maskLayoutMode;
		/// <summary>
		/// Offset is serialized only when it differs from Point.Empty, and ResetOffset returns it
		/// to that value.
		/// </summary>
		bool ShouldSerializeOffset() {
			return !object.Equals(Offset, Point.Empty);
		}
		void ResetOffset() {
			Offset = Point.Empty;
		}
		[
		Description("Gets or sets the offset of the mask relative to the image."),
		Category("Appearance"),
		SupportedMaskOption(SupportedMaskOptionKind.NotNone)
		]
		public Point Offset {
			get { return offset; }
			set {
				if(Offset == value) return;
				Point oldOffset = Offset;
				offset = value;
				OnChanged("Offset", oldOffset, value);
			}
		}
		Point offset;
		/// <summary>
		/// Margin is serialized only when it differs from Padding.Empty.
		/// </summary>
		bool ShouldSerializeMargin() {
			return !object.Equals(Margin, Padding.Empty);
		}
		void ResetMargin() {
			Margin = Padding.Empty;
		}
		[
		Description("Gets or sets the outer margin of the mask."),
		Category("Appearance"),
		SupportedMaskOption(SupportedMaskOptionKind.NotNone)
		]
		public Padding Margin {
			get { return margin; }
			set {
				if(Margin == value) return;
				Padding oldMargin = Margin;
				margin = value;
				OnChanged("Margin", oldMargin, value);
			}
		}
		Padding margin;
		/// <summary>
		/// Size is serialized only when it differs from Size.Empty.
		/// </summary>
		bool ShouldSerializeSize() {
			return !object.Equals(Size, Size.Empty);
		}
		void ResetSize() {
			Size = Size.Empty;
		}
		[
		Description("Gets or sets a custom size for the mask."),
		Category("Appearance"),
		SupportedMaskOption(SupportedMaskOptionKind.NotNone)
		]
		public Size Size {
			get { return size; }
			set {
				if(Size == value) return;
				Size oldSize = Size;
				size = value;
				OnChanged("Size", oldSize, value);
			}
		}
		Size size;
		/// <summary>
		/// Subscribers to the base event are notified first, then the owning repository item, if
		/// there is one.
		/// </summary>
		protected override void RaiseOnChanged(BaseOptionChangedEventArgs e) {
			base.RaiseOnChanged(e);
			if(owner != null) {
				owner.OnOptionsMaskChanged();
			}
		}
		/// <summary>
		/// Re-declares Changed so it is hidden from property browsing, while handlers still attach
		/// to the same ChangedCore event.
		/// </summary>
		[Description("For internal use."), Browsable(false)]
		new public event BaseOptionChangedEventHandler Changed {
			add { ChangedCore += value; }
			remove { ChangedCore -= value; }
		}
		/// <summary>
		/// Options of another type get only the base assignment. For this type, all seven mask
		/// fields are copied.
		/// </summary>
		public override void Assign(BaseOptions options) {
			base.Assign(options);
			PictureEditOptionsMask pictureEditOptions = options as PictureEditOptionsMask;
			if(pictureEditOptions != null) {
				maskType = pictureEditOptions.MaskType;
				customMask = pictureEditOptions.CustomMask;
				rectCornerRadius = pictureEditOptions.RectCornerRadius;
				maskLayoutMode = pictureEditOptions.MaskLayoutMode;
				offset = pictureEditOptions.Offset;
				size = pictureEditOptions.Size;
				margin = pictureEditOptions.Margin;
			}
		}
	}
	public class PictureEditContextItemsViewInfo : DevExpress.Utils.ContextItemCollectionViewInfo {
		public PictureEditContextItemsViewInfo(DevExpress.Utils.ContextItemCollection col, DevExpress.Utils.ContextItemCollectionOptions options, DevExpress.Utils.ISupportContextItems owner)
			: base(col, options, owner) {
		}
		/// <summary>
		/// Exposes the protected HoverItem of the base view info to callers within the assembly and
		/// to derived types.
		/// </summary>
		protected internal DevExpress.Utils.ContextItemViewInfo GetHoveredItem() {
			return HoverItem;
		}
	}
}
