/*
 * Implements a text editor whose whole visible frame comes from an HTML/CSS template. Its public
 * properties store nothing themselves: they read and write the HtmlTextBoxBaseProperties
 * repository item, and do nothing when that item is absent. Focus, enabled, look-and-feel and
 * error-text overrides push the editor's state into the view info's root HTML element so that the
 * template restyles itself. Mouse input reaches the template through the controller created here.
 * The HTML designer is also served: it gets the default template and styles, the bindable field
 * names, the images, and a live preview that takes the edited template.
 */
using DevExpress.Utils.Text;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Internal;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Skins;

namespace DevExpress.XtraEditors.Internal {
	[ToolboxItem(false)]
	[SmartTagFilter(typeof(HtmlTextBoxBase.HtmlTextBoxBaseFilter))]
	[SmartTagAction(typeof(HtmlTextBoxBase.HtmlTextBoxActions), "HtmlTemplate", "Edit Html Template...", SmartTagActionType.RefreshAfterExecute)]
	public partial class HtmlTextBoxBase : TextEdit, ISupportInitialize, ISupportDefaultDxHtmlContent, ISupportCustomDxHtmlPreview, ICustomDxHtmlPreview, IDxHtmlDesignerDataProvider {
		/// <summary>
		/// Null whenever Properties is a different repository item type, which is why every
		/// accessor below checks it first.
		/// </summary>
		protected HtmlTextBoxBaseProperties BaseProperties { get { return Properties as HtmlTextBoxBaseProperties; } }
		[
		DefaultValue((string)null), Localizable(true), Category(CategoryName.Text),
		SmartTagProperty("Header Label", "Text", SmartTagActionType.UpdateBoundsAfterExecute)]
		public string HeaderLabel {
			get { return BaseProperties?.HeaderLabel; }
			set {
				if(BaseProperties != null) {
					BaseProperties.HeaderLabel = value;
				}
			}
		}
		[
		DefaultValue((string)null), Localizable(true), Category(CategoryName.Text),
		SmartTagProperty("Footer Label", "Text", SmartTagActionType.UpdateBoundsAfterExecute)]
		public string FooterLabel {
			get { return BaseProperties?.FooterLabel; }
			set {
				if(BaseProperties != null) {
					BaseProperties.FooterLabel = value;
				}
			}
		}
		[
		Localizable(true), Category(CategoryName.Text),
		SmartTagProperty("Placeholder", "Text", SmartTagActionType.UpdateBoundsAfterExecute),
		]
		public string Placeholder {
			// Placeholder is the base editor's NullValuePrompt under another name, so its
			// serialization is delegated through ShouldSerializePlaceholder and ResetPlaceholder
			// rather than a DefaultValue attribute.
			get { return BaseProperties?.NullValuePrompt; }
			set {
				if(BaseProperties != null) {
					BaseProperties.NullValuePrompt = value;
				}
			}
		}
		protected bool ShouldSerializePlaceholder() {
			return BaseProperties != null && BaseProperties.ShouldSerializeNullValuePrompt();
		}
		protected void ResetPlaceholder() {
			if(BaseProperties != null) {
				BaseProperties.ResetNullValuePrompt();
			}
		}
		[
		DefaultValue(EditSize.Default), DXCategory(DevExpress.XtraEditors.CategoryName.Layout),
		Localizable(true)]
		public EditSize EditorSize {
			// Falls back to EditSize.Default (value 0) when no properties object exists.
			get { return BaseProperties?.EditorSize ?? default; }
			set {
				if(BaseProperties != null) {
					BaseProperties.EditorSize = value;
				}
			}
		}
		[
		DXCategory(DevExpress.XtraEditors.CategoryName.Layout), DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		EditorAttribute("DevExpress.XtraEditors.Design.HtmlContentEditor, " + AssemblyInfo.SRAssemblyXtraEditorsDesign, typeof(System.Drawing.Design.UITypeEditor)),
		]
		public HtmlTemplate HtmlTemplate { get { return BaseProperties?.HtmlTemplate; } }
		bool ShouldSerializeHtmlTemplate() {
			return BaseProperties != null && BaseProperties.ShouldSerializeHtmlTemplate();
		}
		void ResetHtmlTemplate() {
			// Setting both template and styles to empty makes the properties fall back to the
			// embedded default template and styles.
			BaseProperties.ResetHtmlTemplate();
		}
		/// <summary>
		/// The initialization brackets go to the repository item, which owns the settings.
		/// </summary>
		void ISupportInitialize.BeginInit() {
			Properties.BeginInit();
		}
		void ISupportInitialize.EndInit() {
			Properties.EndInit();
		}
		string ISupportDefaultDxHtmlContent.DefaultTemplate {
			get { return BaseProperties.DefaultTemplate; }
		}
		string ISupportDefaultDxHtmlContent.DefaultStyles {
			get { return BaseProperties.DefaultStyles; }
		}
		[Category("ToolTip"), DefaultValue(EditToolTipAnchor.LeadingIcon)]
		public EditToolTipAnchor WarningTooltipAnchor {
			// LeadingIcon here matches the attribute default and the properties' own default (the
			// enum's first member).
			get { return BaseProperties?.WarningToolTipAnchor ?? EditToolTipAnchor.LeadingIcon; }
			set {
				if(BaseProperties != null) {
					BaseProperties.WarningToolTipAnchor = value;
				}
			}
		}
		[Category("ToolTip")]
		public ToolTipLocation WarningToolTipLocation {
			// BottomLeft is the same fallback the properties use when no location has been set.
			get { return BaseProperties?.WarningToolTipLocation ?? ToolTipLocation.BottomLeft; }
			set {
				if(BaseProperties != null) {
					BaseProperties.WarningToolTipLocation = value;
				}
			}
		}
		bool ShouldSerializeWarningToolTipLocation() {
			return BaseProperties != null && BaseProperties.ShouldSerializeWarningToolTipLocation();
		}
		void ResetWarningToolTipLocation() {
			BaseProperties?.ResetWarningToolTipLocation();
		}
		protected override RepositoryItem CreateRepositoryItemCore() {
			return new HtmlTextBoxBaseProperties();
		}
		protected override TextEditController.TextEditController CreateEditControllerInstance() {
			return new HtmlTextBoxBaseController(this);
		}
		/// <summary>
		/// Reported as true whatever the options say.
		/// </summary>
		protected internal override bool AdvancedMode {
			get { return true; }
		}
		protected override DefaultBoolean RaiseQueryAdvancedMode(DefaultBoolean useAdvancedMode) {
			// Only an unspecified answer is overridden: Default becomes True, while an explicit
			// False or True is returned unchanged.
			return useAdvancedMode == DefaultBoolean.Default ? DefaultBoolean.True : useAdvancedMode;
		}
		HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo HtmlTextBoxViewInfo { get { return (HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo)ViewInfo; } }
		/// <summary>
		/// RootElement may not exist yet, in which case the style invalidation does nothing.
		/// </summary>
		protected override void OnHandleCreated(EventArgs e) {
			HtmlTextBoxViewInfo.UpdateRootElementStyle();
			base.OnHandleCreated(e);
		}
		protected override void OnLookAndFeelChanged(object sender, EventArgs e) {
			base.OnLookAndFeelChanged(sender, e);
			HtmlTextBoxViewInfo.UpdateRootElementStyle();
		}
		protected override void OnEnabledChanged(EventArgs e) {
			base.OnEnabledChanged(e);
			HtmlTextBoxViewInfo.SetRootElementEnabled(Enabled);
		}
		protected override void OnGotFocus(EventArgs e) {
			HtmlTextBoxViewInfo.OnGotFocus();
			base.OnGotFocus(e);
		}
		protected override void OnLostFocus(EventArgs e) {
			HtmlTextBoxViewInfo.OnLostFocus();
			base.OnLostFocus(e);
		}
		/// <summary>
		/// Invalid follows whether ErrorText is non-empty; texts are refreshed because the footer
		/// binding shows the error text in place of FooterLabel.
		/// </summary>
		protected override void OnErrorTextChanged() {
			base.OnErrorTextChanged();
			HtmlTextBoxViewInfo.SetInvalid(!string.IsNullOrEmpty(ErrorText));
			HtmlTextBoxViewInfo.UpdateRootElementTexts();
		}
		protected internal override void OnErrorInfoChanged() {
			base.OnErrorInfoChanged();
			HtmlTextBoxViewInfo.SetInvalid(!string.IsNullOrEmpty(ErrorText));
			HtmlTextBoxViewInfo.UpdateRootElementTexts();
		}
		protected virtual ToolTipController GetToolTipController() {
			// The editor's own controller is preferred; otherwise the shared default controller is
			// used.
			return ToolTipController ?? ToolTipController.DefaultController;
		}
		/// <summary>
		/// The base answer is false, so OnPartMouseOver in the properties never treats hovering the
		/// leading icon as handled unless a derived editor overrides this.
		/// </summary>
		protected internal virtual bool QueryLeadingIconTooltip() {
			return false;
		}
		protected virtual void ShowLeadingIconTooltip(ToolTipController controller, ToolTipControllerShowEventArgs showArgs) {
			// For any anchor other than Editor, the hint is placed at the bottom-left corner of
			// the hovered object's bounds; for Editor it is positioned against the whole control.
			if(WarningTooltipAnchor != EditToolTipAnchor.Editor) {
				controller.ShowHint(showArgs, new Point(showArgs.ObjectBounds.Left, showArgs.ObjectBounds.Bottom));
			}
			else {
				controller.ShowHint(showArgs, this);
			}
		}
		protected virtual void HideLeadingIconTooltip() {
			var controller = GetToolTipController();
			if(controller == null) return;
			controller.HideHint();
		}
		protected bool IsCapsLockOn {
			// GetKeyState sets the low-order bit when the key's toggle state is on.
			get { return (Native.EditorsNativeMethods.GetKeyState(0x14) & 1) != 0; }
		}
		ICustomDxHtmlPreview ISupportCustomDxHtmlPreview.CreatePreview() {
			return CreateHtmlEditorPreview();
		}
		protected virtual ICustomDxHtmlPreview CreateHtmlEditorPreview() {
			// No custom preview is offered at this level.
			return null;
		}
		Control ICustomDxHtmlPreview.Control {
			get {
				// Handing the control out as a preview marks its properties as preview; from then
				// on, unknown template fields render as "{name}" text and unknown images as null,
				// instead of throwing.
				BaseProperties?.SetIsPreview();
				return this;
			}
		}
		void ICustomDxHtmlPreview.UpdatePreview(HtmlTemplate template) {
			// The edited template is copied into this control's template, whose PropertyChanged
			// handler in the properties drops the cached root element.
			HtmlTemplate.Assign(template);
		}
		string[] IDxHtmlDesignerDataProvider.GetFields() {
			return BaseProperties?.GetFields();
		}
		object IDxHtmlDesignerDataProvider.GetHtmlImages() {
			return BaseProperties?.GetHtmlImages();
		}
		/// <summary>
		/// The member name is lowercased into CSS class suffixes, for example Small gives
		/// "border-small".
		/// </summary>
		public enum EditSize { Small = -1, Default = 0, Large = 1 }
		public enum EditToolTipAnchor { LeadingIcon, Editor }
	}
}
