/*
 * Configures a hypertext label editor: it holds the browser window style and the single-click
 * setting, and it raises an OpenHyperlink event through the inherited Events list. For printing
 * and export, GetBrick turns the cell value into a markup text brick unless HTML drawing is
 * explicitly turned off. It fills a brick style from the cell appearance, creates the brick with
 * that style and its format settings, and then calls RegisterImages. RegisterImages measures the
 * cell text into string blocks and adds each image block's picture to the printing system's image
 * resources, once per image name. Assign copies the two settings and the event handlers inside a
 * BeginUpdate/EndUpdate pair. Many inherited text-editing members are overridden only to hide them
 * from the property grid, designer serialization and IntelliSense.
 */
using System;
using System.Diagnostics;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using DevExpress.Utils;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraPrinting;
using DevExpress.Drawing;
using DevExpress.XtraPrinting.Native;
using DevExpress.XtraPrinting.Drawing;
using DevExpress.XtraEditors.Mask;
namespace DevExpress.XtraEditors.Repository {
	/// <summary>
	/// A repository item that represents the <see cref="DevExpress.XtraEditors.HypertextLabel"/>.
	/// </summary>
	[System.Drawing.ToolboxBitmap(typeof(DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "LabelControl.bmp")]
	public class RepositoryItemHypertextLabel : RepositoryItemButtonEdit {
		System.Diagnostics.ProcessWindowStyle browserWindowStyle;
		bool singleClick;
		/// <summary>
		/// Starts with the same values the DefaultValue attributes on BrowserWindowStyle and
		/// SingleClick declare, so the designer does not serialize the defaults.
		/// </summary>
		public RepositoryItemHypertextLabel() {
			this.browserWindowStyle = ProcessWindowStyle.Normal;
			this.singleClick = true;
		}
		/// <summary>
		/// Key for this event's handlers in the inherited Events list; RaiseOpenHyperlink and
		/// Assign look the handlers up with it. It is static, so every instance uses the same key
		/// inside its own list.
		/// </summary>
		static readonly object openHyperlink = new object();
		[Description("Fires when a hyperlink is clicked, and a browser is about to be opened."), DXCategory("Action")]
		public event OpenHyperlinkEventHandler OpenHyperlink {
			add { this.Events.AddHandler(openHyperlink, value); }
			remove { this.Events.RemoveHandler(openHyperlink, value); }
		}
		/// <summary>
		/// Only an explicit False turns HTML drawing off; both Default and True return true, so
		/// markup is drawn unless it is disabled.
		/// </summary>
		protected internal override bool GetAllowHtmlDraw() {
			if(AllowHtmlDraw == DefaultBoolean.False)
				return false;
			return true;
		}
		/// <summary>
		/// Calls the handlers stored under openHyperlink, with this repository item as the sender;
		/// when no handler is subscribed, the lookup yields null and nothing is raised.
		/// </summary>
		internal void RaiseOpenHyperlink(OpenHyperlinkEventArgs e) {
			OpenHyperlinkEventHandler handler = this.Events[openHyperlink] as OpenHyperlinkEventHandler;
			if(handler != null) handler(this, e);
		}
		/// <summary>
		/// The base copy runs for any item, but the label settings and handlers are copied only
		/// when the source is also a hypertext label. The finally block ends the update batch even
		/// on the early return or if the base copy throws.
		/// </summary>
		public override void Assign(RepositoryItem item) {
			RepositoryItemHypertextLabel source = item as RepositoryItemHypertextLabel;
			BeginUpdate();
			try {
				base.Assign(item);
				if(source == null)
					return;
				this.singleClick = source.SingleClick;
				this.browserWindowStyle = source.BrowserWindowStyle;
				// Adds the source's handlers to any already registered on this item rather than
				// replacing them.
				this.Events.AddHandler(openHyperlink, source.Events[openHyperlink]);
			}
			finally {
				EndUpdate();
			}
		}
		/// <summary>
		/// Left empty, so this item, although derived from a button edit, gets no default button.
		/// </summary>
		public override void CreateDefaultButton() {}
		/// <summary>
		/// Gets or sets the window state to use when a browser is opened.
		/// </summary>
		[	DXCategory(CategoryName.Appearance),
		Description("Gets or sets the window state to use when a browser is opened."),
		DefaultValue(System.Diagnostics.ProcessWindowStyle.Normal)]
		public virtual System.Diagnostics.ProcessWindowStyle BrowserWindowStyle {
			get { return browserWindowStyle; }
			set {
				// An unchanged value returns before OnPropertiesChanged, so assigning the current
				// value raises no change notification.
				if(BrowserWindowStyle == value) return;
				browserWindowStyle = value;
				OnPropertiesChanged();
			}
		}
		/// <summary>
		/// Returns the name of the editor to which the current class belongs.
		/// </summary>
		[Browsable(false)]
		public override string EditorTypeName { get { return HypertextLabel.EditClassName; } }
		/// <summary>
		/// If the label contains a hyperlink, decides whether a single or double click opens a browser.
		/// </summary>
		[DXCategory(DevExpress.Utils.CategoryName.Behavior),
		Description("If the label contains a hyperlink, gets or sets whether a single or double click opens a browser."),
		DefaultValue(true)]
		public bool SingleClick {
			get { return this.singleClick; }
			set {
				// Same guard as BrowserWindowStyle: only a real change stores the value and calls
				// OnPropertiesChanged.
				if(SingleClick == value) return;
				this.singleClick = value;
				OnPropertiesChanged();
			}
		}
		/// <summary>
		/// Returns true for every instance of this item.
		/// </summary>
		public override bool RequireDisplayTextSorting {
			get { 
				return true;
			}
		}
		/// <summary>
		/// Default and True both take the markup path; only AllowHtmlDraw == False falls back to
		/// the base brick. The style is filled before the brick is created because
		/// CreateMarkupTextBrick assigns it to the brick. Image registration runs last, on the
		/// finished brick.
		/// </summary>
		public override DevExpress.XtraPrinting.VisualBrick GetBrick(PrintCellHelperInfo info) {
			if(AllowHtmlDraw != DevExpress.Utils.DefaultBoolean.False) {
				var style = CreateBrickStyle(info, "text");
				SetMarkupBrickStyleProperties(info, style);
				var textBrick = CreateMarkupTextBrick( info, style);
				AssignTextBrickFormatSettings(textBrick);
				RegisterImages( info, textBrick);
				return textBrick;
			}
			return base.GetBrick(info);
		}
		void RegisterImages(PrintCellHelperInfo info, MarkupTextBrick markupTextBrick) {
			// Stores the printing system on the brick, whose ImageResources later receive the
			// images.
			markupTextBrick.PrintingSystem = info.PS;
			HypertextLabelViewInfo viewInfoEx = info.CellViewInfo as HypertextLabelViewInfo;
			// Images are registered only when the cell view info is a HypertextLabelViewInfo and a
			// printing system is present; otherwise the brick is returned without them.
			if (viewInfoEx != null && (markupTextBrick.PrintingSystem != null)) {
				// Graphics are acquired for measuring and released in the finally block, so they
				// are freed even if the string calculation throws.
				viewInfoEx.GInfo.AddGraphics(null, OwnerEdit?.ScaleDPI); 
				try {
					// Measures the cell text with empty bounds and RoundTextHeight set, only to
					// get its string blocks; a null edit value is measured as an empty string.
					StringCalculateArgs sArgs = new StringCalculateArgs(viewInfoEx.GInfo.Cache, viewInfoEx.PaintAppearance, viewInfoEx.DefaultTextOptions, GetHypertextCellValue(info.EditValue), Rectangle.Empty, viewInfoEx) {
						RoundTextHeight = true,
					};
					var blocks = DevExpress.Utils.Text.StringPainter.Default.Calculate(sArgs).Blocks;
					if(blocks != null) for(int i = 0; i < blocks.Count; i++) {
							Utils.Text.Internal.StringBlock block = blocks[i];
							XtraPrinting.Drawing.ImageItemCollection rep = markupTextBrick.PrintingSystem.ImageResources;
							// Only image blocks are handled, and a name already in the resources
							// is skipped. When several cells use the same image name, the first
							// registered image is kept.
							if(block.Type == Utils.Text.Internal.StringBlockType.Image && (!rep.Contains(block.ImageName))) {
								System.Drawing.Image img = GetBlockImage(block, viewInfoEx);
								// An image that cannot be resolved is not added, and the block is
								// skipped without an error.
								if(img != null)
									rep.Add(block.ImageName, new XtraPrinting.Drawing.ImageSource(XtraPrinting.Native.ImageHelper.ToDXImage(img)));
							}
						}
				} finally {
					viewInfoEx.GInfo.ReleaseGraphics();
				}
			}
		}
		/// <summary>
		/// Resolves a block's image by its name. A null or empty name gives null. A name starting
		/// with '#', such as "#x", goes to ResourceImageProvider.Current with the view info. Any
		/// other name, such as "x", is passed to the view info if it implements
		/// IStringImageProvider, and gives null otherwise.
		/// </summary>
		Image GetBlockImage(Utils.Text.Internal.StringBlock block, object vi) {
			if(string.IsNullOrEmpty(block.ImageName)) 
				return null;
			if(block.ImageName[0] == '#')
				return Utils.Text.ResourceImageProvider.Current.GetImage(vi, block.ImageName);
			Utils.Text.IStringImageProvider provider = vi as Utils.Text.IStringImageProvider;
			if(provider != null) return provider.GetImage(block.ImageName);
			return null;
		}
		/// <summary>
		/// Turns the edit value into the text to measure: null gives an empty string, any other
		/// value its ToString result.
		/// </summary>
		string GetHypertextCellValue(object editValue) {
			string cellValue = string.Empty;
			if(editValue != null) {
				cellValue = editValue.ToString();
			}
			return cellValue;
		}
		void SetMarkupBrickStyleProperties(PrintCellHelperInfo info, BrickStyle style) {
			// The cell's own horizontal alignment wins; only HorzAlignment.Default defers to the
			// appearance's alignment.
			HorzAlignment alignment = info.HAlignment == HorzAlignment.Default ? info.Appearance.HAlignment : info.HAlignment;
			DevExpress.Drawing.DXStringTrimming trimming = ToStringTrimming(info.Appearance.TextOptions.Trimming);
			TextAlignment textAlignment = TextAlignmentConverter.ToTextAlignment(alignment, info.Appearance.TextOptions.VAlignment);
			WordWrap wordWrap = info.Appearance.TextOptions.WordWrap;
			// Default counts as wrapping, so only a WordWrap value other than Wrap or Default,
			// such as NoWrap, turns wrapping off.
			bool wrapping = wordWrap == WordWrap.Wrap || wordWrap == WordWrap.Default;
			BrickStringFormat stringFormat = BrickStringFormat.Create(textAlignment, wrapping, trimming, info.Appearance.TextOptions.RightToLeft);
			style.TextAlignment = textAlignment;
			style.Font = DevExpress.Drawing.Internal.SystemDrawingConverter.CreateDXFont(info.Appearance.Font);
			// An empty appearance fore color is printed as black, so the text does not depend on
			// an unset color.
			style.ForeColor = info.Appearance.ForeColor == Color.Empty ? Color.Black : info.Appearance.ForeColor;
			style.StringFormat = stringFormat;
		}
		/// <summary>
		/// Builds the brick from the prepared style and the cell info. A null edit value leaves the
		/// brick's text at its initial value instead of setting it.
		/// </summary>
		MarkupTextBrick CreateMarkupTextBrick(PrintCellHelperInfo info, BrickStyle style) {
			var textBrick = new MarkupTextBrick();
			textBrick.Style = style;
			textBrick.Modifier = info.BrickModifier;
			if(info.EditValue != null)
				textBrick.Text = info.EditValue.ToString();
			SetCommonBrickProperties(textBrick, info);
			ExportMode eMode = GetExportMode();
			// Maps the export mode to the native XLS format flag: DisplayText gives True, Default
			// gives Default, and any other mode gives False.
			textBrick.XlsExportNativeFormat = eMode == ExportMode.DisplayText ? DefaultBoolean.True : eMode == ExportMode.Default ? DefaultBoolean.Default : DefaultBoolean.False;
			// With a custom display format, no value format string is set on the brick.
			if(!IsFormatTypeCustom(DisplayFormat)) {
				// The cell info's format string is preferred. DisplayFormat's string is used only
				// when the info's string is empty and DisplayFormat has a non-empty one. For
				// example, an empty info string with a DisplayFormat of "c2" gives "c2".
				if(string.IsNullOrEmpty(info.TextValueFormatString) && DisplayFormat != null && !string.IsNullOrEmpty(DisplayFormat.FormatString))
					textBrick.TextValueFormatString = DisplayFormat.FormatString;
				else textBrick.TextValueFormatString = info.TextValueFormatString;
			}
			return textBrick;
		}
		#region Hidden properties
		/// <summary>
		/// The members in this region are hidden by their attributes; most pass straight through to
		/// the base members, and some getters return fixed values. Text editing is always reported
		/// as disabled.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override TextEditStyles TextEditStyle { get { return TextEditStyles.DisableTextEditor; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Obsolete("Please remove the 'Properties.' string from the call.")]
		public RepositoryItemHypertextLabel Properties { get { return this; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override Utils.AppearanceObject AppearanceFocused { get { return base.AppearanceFocused; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override DevExpress.XtraEditors.Mask.MaskProperties Mask { get { return base.Mask; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override MaskSettings MaskSettings { get { return base.MaskSettings; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool UseMaskAsDisplayFormat { get { return base.UseMaskAsDisplayFormat; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool ValidateOnEnterKey { get { return base.ValidateOnEnterKey; } set { base.ValidateOnEnterKey = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override ExportMode ExportMode { get { return base.ExportMode; } set { } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override DevExpress.XtraEditors.Controls.EditValueChangedFiringMode EditValueChangedFiringMode { get { return base.EditValueChangedFiringMode; } set { base.EditValueChangedFiringMode = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public int EditValueChangedDelay { get { return base.EditValueChangedDelay; } set { base.EditValueChangedDelay = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool HideSelection { get { return base.HideSelection; } set { base.HideSelection = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override char PasswordChar { get { return base.PasswordChar; } set { base.PasswordChar = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool UseSystemPasswordChar { get { return base.UseSystemPasswordChar; } set { base.UseSystemPasswordChar = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override FormatInfo EditFormat { get { return base.EditFormat; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override FormatInfo DisplayFormat { get { return base.DisplayFormat; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override string NullValuePrompt { get { return base.NullValuePrompt; } set { base.NullValuePrompt = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool NullValuePromptShowForEmptyValue { get { return base.NullValuePromptShowForEmptyValue; } set { base.NullValuePromptShowForEmptyValue = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override int MaxLength { get { return base.MaxLength; } set { base.MaxLength = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override DefaultBoolean AllowNullInput { get { return base.AllowNullInput; } set { base.AllowNullInput = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool AllowMouseWheel { get { return base.AllowMouseWheel; } set { base.AllowMouseWheel = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShowNullValuePromptWhenFocused { get { return base.ShowNullValuePromptWhenFocused; } set { base.ShowNullValuePromptWhenFocused = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShowNullValuePromptWhenReadOnly { get { return base.ShowNullValuePromptWhenReadOnly; } set { base.ShowNullValuePromptWhenReadOnly = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public ShowNullValuePromptOptions ShowNullValuePrompt { get { return base.ShowNullValuePrompt; } set { base.ShowNullValuePrompt = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool AutoHeight { get { return base.AutoHeight; } set { base.AutoHeight = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override Utils.AppearanceObject AppearanceDisabled { get { return base.AppearanceDisabled; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override Utils.AppearanceObject AppearanceReadOnly { get { return base.AppearanceReadOnly; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
		public override bool UseReadOnlyAppearance { get { return base.UseReadOnlyAppearance; } set { base.UseReadOnlyAppearance = value; } }
		[DXCategory(CategoryName.Appearance), Description(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DXBrowsable(false), Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public TextEditAdvancedModeOptions AdvancedModeOptions {
			get { return base.AdvancedModeOptions; }
		}
		[DXCategory(CategoryName.Appearance), Description(""), DefaultValue(DefaultBoolean.Default), DXBrowsable(false), Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public DefaultBoolean UseAdvancedMode {
			get { return base.UseAdvancedMode; }
			set { base.UseAdvancedMode = value; }
		}
		#endregion Hidden properties
		/// <summary>
		/// True only when the runtime type is exactly this class; any subclass reports false.
		/// </summary>
		protected override bool IsTryGetThreadSafeFuncValid { get => typeof(RepositoryItemHypertextLabel) == this.GetType(); }
	}
}
