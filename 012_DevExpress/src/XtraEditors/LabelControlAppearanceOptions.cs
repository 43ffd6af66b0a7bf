/*
 * Holds nine Boolean Use flags on top of the general appearance options, covering label images,
 * image indexes, the image list and image alignment. Each flag setter ignores an assignment that
 * changes nothing; otherwise it calls OnChanged with the flag's key from
 * LabelControlAppearanceObject and the old and new values. ResetOptions clears every flag to
 * false, matching the DefaultValue attributes. Equality, lookup by option name and Assign extend
 * the base logic with the hover, pressed and disabled image flags. The inherited UseImage flag is
 * kept but hidden from designers and code completion.
 */
using DevExpress.Utils.Controls;
using System.ComponentModel;
using DevExpress.Utils.Serializing;

namespace DevExpress.XtraEditors {
	public class LabelControlAppearanceOptions : DevExpress.Utils.AppearanceOptions {
		/// <summary>
		/// All flags start false, the value named in each DefaultValue attribute, so a new instance
		/// shows every flag at its default.
		/// </summary>
		private bool useHoverImage;
		private bool usePressedImage;
		private bool useDisabledImage;
		private bool useImageList;
		private bool useImageIndex;
		private bool useImageAlign;
		private bool useHoverImageIndex;
		private bool usePressedImageIndex;
		private bool useDisabledImageIndex;
		public LabelControlAppearanceOptions() {
		}
		/// <summary>
		/// The base options are reset first, then the fields are cleared directly, so no OnChanged
		/// call is made for each flag.
		/// </summary>
		protected override void ResetOptions() {
			base.ResetOptions();
			this.useHoverImage = false;
			this.usePressedImage = false;
			this.useDisabledImage = false;
			this.useImageList = false;
			this.useImageIndex = false;
			this.useImageAlign = false;
			this.useHoverImageIndex = false;
			this.usePressedImageIndex = false;
			this.useDisabledImageIndex = false;
		}
		/// <summary>
		/// Starts from the base result and returns it unchanged when it is false or when options is
		/// not a LabelControlAppearanceOptions, including null. Only when both checks pass must the
		/// hover, pressed and disabled image flags also match. For example, base equal but
		/// UseHoverImage true on one side and false on the other gives false.
		/// </summary>
		public override bool IsEqual(DevExpress.Utils.AppearanceOptions options) {
			bool baseResult = base.IsEqual(options);
			LabelControlAppearanceOptions rOptions = options as LabelControlAppearanceOptions;
			if(!baseResult || rOptions == null) return baseResult;
			return (useHoverImage == rOptions.useHoverImage) &&
				(usePressedImage == rOptions.usePressedImage) &&
				(useDisabledImage == rOptions.useDisabledImage);
		}
		/// <summary>
		/// Lookup for the three image keys through the inherited two-string IsEqual; any other name
		/// falls back to base.GetOptionValue.
		/// </summary>
		protected override bool GetOptionValue(string name) {
			if(IsEqual(name, LabelControlAppearanceObject.optHoverImage)) return UseHoverImage;
			if(IsEqual(name, LabelControlAppearanceObject.optPressedImage)) return UsePressedImage;
			if(IsEqual(name, LabelControlAppearanceObject.optDisabledImage)) return UseDisabledImage;
			return base.GetOptionValue(name);
		}
		/// <summary>
		/// Copies the base state first. For a LabelControlAppearanceOptions source it then writes
		/// the hover, pressed and disabled image values straight into the fields, bypassing the
		/// setters and their OnChanged calls. Any other source gets only the base copy.
		/// </summary>
		public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
			base.Assign(options);
			LabelControlAppearanceOptions rOptions = options as LabelControlAppearanceOptions;
			if(rOptions != null) {
				this.useHoverImage = rOptions.UseHoverImage;
				this.usePressedImage = rOptions.UsePressedImage;
				this.useDisabledImage = rOptions.UseDisabledImage;
			}
		}
		/// <summary>
		/// Overridden to carry the attributes that hide UseImage from the property grid and code
		/// completion; reads and writes go to the base.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool UseImage {
			get { return base.UseImage; }
			set { base.UseImage = value; }
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseHoverImage")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UseHoverImage {
			get { return useHoverImage; }
			// An equal value returns before OnChanged. prevValue is read before the field is
			// written, so OnChanged receives the old and new values under the optHoverImage key.
			set {
				if(UseHoverImage == value)
					return;
				bool prevValue = UseHoverImage;
				useHoverImage = value;
				OnChanged(LabelControlAppearanceObject.optHoverImage, prevValue, UseHoverImage);
			}
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UsePressedImage")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UsePressedImage {
			get { return usePressedImage; }
			set {
				if(UsePressedImage == value)
					return;
				bool prevValue = UsePressedImage;
				usePressedImage = value;
				OnChanged(LabelControlAppearanceObject.optPressedImage, prevValue, UsePressedImage);
			}
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseDisabledImage")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UseDisabledImage {
			get { return useDisabledImage; }
			set {
				if(UseDisabledImage == value)
					return;
				bool prevValue = UseDisabledImage;
				useDisabledImage = value;
				OnChanged(LabelControlAppearanceObject.optDisabledImage, prevValue, UseDisabledImage);
			}
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseImageIndex")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UseImageIndex {
			get { return useImageIndex; }
			set {
				if(UseImageIndex == value)
					return;
				bool prevValue = UseImageIndex;
				useImageIndex = value;
				OnChanged(LabelControlAppearanceObject.optImageIndex, prevValue, UseImageIndex);
			}
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseHoveredImageIndex")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UseHoveredImageIndex {
			get { return useHoverImageIndex; }
			set {
				if(UseHoveredImageIndex == value)
					return;
				bool prevValue = UseHoveredImageIndex;
				useHoverImageIndex = value;
				OnChanged(LabelControlAppearanceObject.optHoverImageIndex, prevValue, UseHoveredImageIndex);
			}
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UsePressedImageIndex")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UsePressedImageIndex {
			get { return usePressedImageIndex; }
			set {
				if(UsePressedImageIndex == value)
					return;
				bool prevValue = UsePressedImageIndex;
				usePressedImageIndex = value;
				OnChanged(LabelControlAppearanceObject.optPressedImageIndex, prevValue, UsePressedImageIndex);
			}
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseDisabledImageIndex")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UseDisabledImageIndex {
			get { return useDisabledImageIndex; }
			set {
				if(UseDisabledImageIndex == value)
					return;
				bool prevValue = UseDisabledImageIndex;
				useDisabledImageIndex = value;
				OnChanged(LabelControlAppearanceObject.optDisabledImageIndex, prevValue, UseDisabledImageIndex);
			}
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseImageList")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UseImageList {
			get { return useImageList; }
			set {
				if(UseImageList == value)
					return;
				bool prevValue = UseImageList;
				useImageList = value;
				OnChanged(LabelControlAppearanceObject.optImageList, prevValue, UseImageList);
			}
		}
		[Description(""), DefaultValue(false)]
		[XtraSerializableProperty]
		[DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseImageAlign")]
		[TypeConverter(typeof(DevExpress.Utils.Design.BooleanTypeConverter))]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool UseImageAlign {
			get { return useImageAlign; }
			set {
				if(UseImageAlign == value)
					return;
				bool prevValue = UseImageAlign;
				useImageAlign = value;
				OnChanged(LabelControlAppearanceObject.optImageAlign, prevValue, UseImageAlign);
			}
		}
		/// <summary>
		/// Wrapper that returns base.ShouldSerialize() to other code in the assembly, such as a
		/// ShouldSerializeOptions check on an appearance object.
		/// </summary>
		protected internal virtual bool ShouldSerializeCore() {
			return base.ShouldSerialize();
		}
	}
}
