/*
 * Defines the list box item that pairs a value with a description and image settings, plus the
 * sort arguments that expose compared items as such items. Each item lazily creates one
 * ImageListBoxItemImageOptions that points back to it. Image index and image properties are stored
 * in those options rather than in the item. The ImageListBox link is set and cleared by the owning
 * collection as items are attached and detached. Both that link and the options route their
 * changes through Changed on the item.
 */
using System;
using System.Drawing;
using System.Drawing.Design;
using DevExpress.Utils;
using System.ComponentModel;
using System.Windows.Forms.Design;
using DevExpress.Utils.Design;
using DevExpress.Skins;

namespace DevExpress.XtraEditors.Controls {
	public class ImageListBoxCustomSortEventArgs : ListBoxCustomSortEventArgs {
		/// <summary>
		/// The 'as' cast yields null when the compared object is not an ImageListBoxItem, so Value1
		/// becomes null and DisplayText1 becomes an empty string instead of throwing.
		/// </summary>
		public ImageListBoxItem Item1 { get { return item1core as ImageListBoxItem; } }
		public ImageListBoxItem Item2 { get { return item2core as ImageListBoxItem; } }
		public override object Value1 { get { return Item1?.Value; } }
		public override object Value2 { get { return Item2?.Value; } }
		public override string DisplayText1 { get { return Item1?.ToString() ?? string.Empty; } }
		public override string DisplayText2 { get { return Item2?.ToString() ?? string.Empty; } }
	}

    /// <summary>
    /// Applies only to constructors; the four constructors built on image options carry it, while
    /// the image index overloads do not.
    /// </summary>
    [AttributeUsage(AttributeTargets.Constructor)]
    public class ImageListBoxItemPrefferedContructorAttribute : Attribute {
        public ImageListBoxItemPrefferedContructorAttribute() : base() { }
    }

    [TypeConverter("DevExpress.XtraEditors.Design.ImageListBoxItemTypeConverter, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a")]
    public class ImageListBoxItem : ListBoxItem {
        BaseImageListBoxControl imageListBox;
        string description;
        ImageListBoxItemImageOptions imageOptionsCore;

        [ImageListBoxItemPrefferedContructorAttribute]
        public ImageListBoxItem() : this(null) { }
        [ImageListBoxItemPrefferedContructorAttribute]
        public ImageListBoxItem(object value) : this(value, string.Empty) {}
        [ImageListBoxItemPrefferedContructorAttribute]
        public ImageListBoxItem(object value, string description) : this(value, description, null, null) {}
        [ImageListBoxItemPrefferedContructorAttribute]
        public ImageListBoxItem(object value, string description, ImageListBoxItemImageOptions imageOptions, object tag) : base(value, tag){
            this.description = description;
            imageListBox = null;
            if(imageOptions != null) ImageOptions.Assign(imageOptions);
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public ImageListBoxItem(object value, string description, object tag) : 
            this(value, description, -1, tag) { }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public ImageListBoxItem(object value, int imageIndex) : this(value, string.Empty, imageIndex) { }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public ImageListBoxItem(object value, string description, int imageIndex) : 
            this(value, description, imageIndex, null) { }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public ImageListBoxItem(object value, string description, int imageIndex, object tag) :
            this(value, description, imageIndex, tag, null) { }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public ImageListBoxItem(object value, string description, int imageIndex, object tag, Image image) : base(value, tag) {
            this.description = description;
            ImageIndex = imageIndex;
            Image = image;
            imageListBox = null;
        }

		[Description("Provides access to settings that allow you to set up raster and vector icons for this ImageListBoxItem.")]
		[DXCategory(CategoryName.Appearance), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public ImageListBoxItemImageOptions ImageOptions {
			// Created on first read with this item as owner, so later changes to the options reach
			// the item through Changed.
			get {
				if(imageOptionsCore == null)
					imageOptionsCore = CreateImageOptions();
				return imageOptionsCore;
			}
		}
		protected virtual ImageListBoxItemImageOptions CreateImageOptions() {
			return new ImageListBoxItemImageOptions(this);
		}

		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Specifies the index of the item’s image."), DefaultValue(-1), DXCategory(CategoryName.Appearance)]
		[Editor(typeof(ImageIndexesEditor), typeof(UITypeEditor)), ImageList("Images")]
		public virtual int ImageIndex {
			get { return ImageOptions.ImageIndex; }
			set { ImageOptions.ImageIndex = value; }
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Gets or sets an image displayed by this item. This property has a lower priority than the ImageListBoxItem.ImageIndex property."), DefaultValue(null), DXCategory(CategoryName.Appearance)]
		public virtual Image Image {
			get { return ImageOptions.Image; }
			set { ImageOptions.Image = value; }
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public object Images { get { return ImageListBox == null ? null : ImageListBox.ImageList; } }

        [Description("Gets or sets the item’s display text."), DefaultValue(""), DXCategory(CategoryName.Appearance)]
        public virtual string Description { 
            get { return description;}
            set {
                // An unchanged value returns early, so assigning the same text raises no change
                // notification.
                if(Description == value) return;
                description = value;
                Changed();
            }
        }
        public override string ToString() {
            // A null or empty description falls back to the base text, e.g. Description "" with
            // value 5 gives the base class result for 5.
            if(!string.IsNullOrEmpty(Description)) return Description;
            return base.ToString();
        }

        protected internal virtual Image GetImage(ISkinProvider skinProvider, Utils.Drawing.ObjectState state) {
            // A skin image for the given state takes precedence; only when none is found does the
            // Image property supply the image.
            return ImageOptions.GetSkinImage(skinProvider, state) ?? Image;
        }

        protected internal virtual Size GetImageSize() {
            var imageSize = Image;
            // Image is virtual, so a subclass returning a different image than the options hold
            // has that image's size used; otherwise the options compute the size.
            if (imageSize != null && imageSize != ImageOptions.Image) return imageSize.Size;
            return ImageOptions.GetImageSize();
        }

        protected internal BaseImageListBoxControl ImageListBox { 
            get { return imageListBox; }
            set { imageListBox = value; }
        }
    }
}
