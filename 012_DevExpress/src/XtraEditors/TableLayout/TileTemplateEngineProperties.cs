/*
 * Holds tile-control settings for the template engine as plain fields behind virtual properties,
 * so a subclass can override any single setting. The constructor gives every field its starting
 * value. After that, setters store what they receive with no range check and raise no change
 * notification. The two option objects are created once per instance and cannot be replaced, only
 * changed through their own members.
 */
using System.Windows.Forms;

namespace DevExpress.XtraEditors.TableLayout {
	public class TileTemplateEngineProperties : ITileControlProperties {
		/// <summary>
		/// One backing field per property; the field IndentBtwGroups backs IndentBetweenGroups.
		/// </summary>
		private int rowCount;
		private int colCount;
		private int itemSize;
		private int largeItemWidth;
		private int indentBtwItems;
		private int IndentBtwGroups;
		private bool allowSmoothScrolling;
		private bool allowHtmlDraw;
		private bool allowItemHover;
		private bool allowSelectedItem;
		private bool allowSelectedItemBorder;
		private bool allowDrag;
		private bool allowGroupHighlighting;
		private bool showText;
		private bool showGroupText;
		private Orientation orientation;
		private DevExpress.Utils.HorzAlignment horizontalContentAlignment;
		private DevExpress.Utils.VertAlignment verticalContentAlignment;
		private Padding padding;
		private Padding itemPadding;
		private ImageLayout backgroundImageLayout;
		private TileItemContentAlignment itemImageAlignment;
		private TileItemContentAlignment itemBackgroundImageAlignment;
		private TileItemImageScaleMode itemImageScaleMode;
		private TileItemImageScaleMode itemBackgroundImageScaleMode;
		private TileItemContentAnimationType itemContentAnimation;
		private TileItemContentShowMode itemTextShowMode;
		private TileItemBorderVisibility itemBorderVisibility;
		private TileControlLayoutMode layoutMode;
		private TileControlAdaptiveLayoutOptions optionsAdaptiveLayout;
		private TileControlOptionsLayout optionsLayout;
		private TileItemCheckMode itemCheckMode;
		/// <summary>
		/// Defaults: row and column counts of 0, and item size and large item width of 100. Smooth
		/// scrolling and HTML drawing are on. Hover, selection, selection border, drag, group
		/// highlighting and both text flags are off. Orientation is horizontal with near/top
		/// content alignment, padding is zero, background image layout is None, and the item image,
		/// animation, text and border modes start at Default or Auto.
		/// </summary>
		public TileTemplateEngineProperties() {
			this.rowCount = 0;
			this.colCount = 0;
			this.itemSize = 100;
			this.largeItemWidth = 100;
			this.indentBtwItems = 0;
			this.IndentBtwGroups = 0;
			this.allowSmoothScrolling = true;
			this.allowHtmlDraw = true;
			this.allowItemHover = false;
			this.allowSelectedItem = false;
			this.allowSelectedItemBorder = false;
			this.allowDrag = false;
			this.allowGroupHighlighting = false;
			this.showText = false;
			this.showGroupText = false;
			this.orientation = Orientation.Horizontal;
			this.horizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near;
			this.verticalContentAlignment = DevExpress.Utils.VertAlignment.Top;
			this.padding = new Padding(0);
			this.itemPadding = new Padding(0);
			this.backgroundImageLayout = ImageLayout.None;
			this.itemImageAlignment = TileItemContentAlignment.Default;
			this.itemBackgroundImageAlignment = TileItemContentAlignment.Default;
			this.itemImageScaleMode = TileItemImageScaleMode.Default;
			this.itemBackgroundImageScaleMode = TileItemImageScaleMode.Default;
			this.itemContentAnimation = TileItemContentAnimationType.Default;
			this.itemTextShowMode = TileItemContentShowMode.Default;
			this.itemBorderVisibility = TileItemBorderVisibility.Auto;
			this.layoutMode = TileControlLayoutMode.Standard;
			// Each instance gets its own option objects, so two property sets never share them.
			this.optionsAdaptiveLayout = new TileControlAdaptiveLayoutOptions();
			this.optionsLayout = new TileControlOptionsLayout();
			this.itemCheckMode = TileItemCheckMode.None;
		}
		/// <summary>
		/// Any integer is stored as given, negatives included; 0 is the constructor default. The
		/// other numeric setters behave the same way.
		/// </summary>
		public virtual int RowCount {
			get { return rowCount; }
			set { rowCount = value; }
		}
		public virtual int ColumnCount {
			get { return colCount; }
			set { colCount = value; }
		}
		public virtual int ItemSize {
			get { return itemSize; }
			set { itemSize = value; }
		}
		public virtual int LargeItemWidth {
			get { return largeItemWidth; }
			set { largeItemWidth = value; }
		}
		public virtual int IndentBetweenItems {
			get { return indentBtwItems; }
			set { indentBtwItems = value; }
		}
		/// <summary>
		/// Reads and writes the IndentBtwGroups field.
		/// </summary>
		public virtual int IndentBetweenGroups {
			get { return IndentBtwGroups; }
			set { IndentBtwGroups = value; }
		}
		public virtual Orientation Orientation {
			get { return orientation; }
			set { orientation = value; }
		}
		public virtual DevExpress.Utils.HorzAlignment HorizontalContentAlignment {
			get { return horizontalContentAlignment; }
			set { horizontalContentAlignment = value; }
		}
		public virtual DevExpress.Utils.VertAlignment VerticalContentAlignment {
			get { return verticalContentAlignment; }
			set { verticalContentAlignment = value; }
		}
		/// <summary>
		/// Padding is a struct, so the getter returns a copy. Changing a member of the returned
		/// value leaves the stored padding unchanged until a whole value is assigned back.
		/// </summary>
		public virtual Padding Padding {
			get { return padding; }
			set { padding = value; }
		}
		/// <summary>
		/// Same copy semantics as Padding.
		/// </summary>
		public virtual Padding ItemPadding {
			get { return itemPadding; }
			set { itemPadding = value; }
		}
		public virtual ImageLayout BackgroundImageLayout {
			get { return backgroundImageLayout; }
			set { backgroundImageLayout = value; }
		}
		public virtual TileItemContentAlignment ItemImageAlignment {
			get { return itemImageAlignment; }
			set { itemImageAlignment = value; }
		}
		public virtual TileItemContentAlignment ItemBackgroundImageAlignment {
			get { return itemBackgroundImageAlignment; }
			set { itemBackgroundImageAlignment = value; }
		}
		public virtual TileItemImageScaleMode ItemImageScaleMode {
			get { return itemImageScaleMode; }
			set { itemImageScaleMode = value; }
		}
		public virtual TileItemImageScaleMode ItemBackgroundImageScaleMode {
			get { return itemBackgroundImageScaleMode; }
			set { itemBackgroundImageScaleMode = value; }
		}
		public virtual TileItemContentAnimationType ItemContentAnimation {
			get { return itemContentAnimation; }
			set { itemContentAnimation = value; }
		}
		public virtual TileItemContentShowMode ItemTextShowMode {
			get { return itemTextShowMode; }
			set { itemTextShowMode = value; }
		}
		public virtual TileItemBorderVisibility ItemBorderVisibility {
			get { return itemBorderVisibility; }
			set { itemBorderVisibility = value; }
		}
		public virtual TileControlLayoutMode LayoutMode {
			get { return layoutMode; }
			set { layoutMode = value; }
		}
		/// <summary>
		/// Read-only reference: every read returns the instance created in the constructor, so
		/// callers change its members rather than replacing it. OptionsLayout works the same way.
		/// </summary>
		public virtual TileControlAdaptiveLayoutOptions OptionsAdaptiveLayout {
			get { return optionsAdaptiveLayout; }
		}
		public virtual TileControlOptionsLayout OptionsLayout {
			get { return optionsLayout; }
		}
		/// <summary>
		/// Starts as None.
		/// </summary>
		public virtual TileItemCheckMode ItemCheckMode {
			get { return this.itemCheckMode; }
			set { this.itemCheckMode = value; }
		}
		public virtual bool AllowSmoothScrolling {
			get { return allowSmoothScrolling; }
			set { allowSmoothScrolling = value; }
		}
		/// <summary>
		/// Together with AllowSmoothScrolling, one of the only two Allow flags that start as true.
		/// </summary>
		public virtual bool AllowHtmlDraw {
			get { return allowHtmlDraw; }
			set { allowHtmlDraw = value; }
		}
		public virtual bool AllowItemHover {
			get { return allowItemHover; }
			set { allowItemHover = value; }
		}
		public virtual bool AllowSelectedItem {
			get { return allowSelectedItem; }
			set { allowSelectedItem = value; }
		}
		public virtual bool AllowSelectedItemBorder {
			get { return allowSelectedItemBorder; }
			set { allowSelectedItemBorder = value; }
		}
		public virtual bool AllowDrag {
			get { return allowDrag; }
			set { allowDrag = value; }
		}
		public virtual bool AllowGroupHighlighting {
			get { return allowGroupHighlighting; }
			set { allowGroupHighlighting = value; }
		}
		public virtual GroupHighlightingProperties AppearanceGroupHighlighting {
			get { return null; }
			set { }
		}
		/// <summary>
		/// ShowText and ShowGroupText both start as false.
		/// </summary>
		public virtual bool ShowText {
			get { return showText; }
			set { showText = value; }
		}
		public virtual bool ShowGroupText {
			get { return showGroupText; }
			set { showGroupText = value; }
		}
		public virtual void Assign(ITileControlProperties source) {
		}
	}
}
