/*
 * A lookup editor whose whole look is rendered from an HTML/CSS template rather than from the
 * usual skin. The settings class supplies the markup and styles, either custom ones or embedded
 * defaults. The view info parses the styles, builds a root element through a lazily created
 * context and looks up the named parts by id. The text box, border and context-image rectangles
 * are then read from those parts' bounds, and the painter draws the root element in place of the
 * border. Mouse input travels from the controller to the view info and the context, which routes
 * element events back to overridable OnPart* hooks on the settings.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Internal;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Internal {
    /// <summary>
    /// The public members mostly forward to the settings object through BaseProperties and guard
    /// against it being null. The extra interfaces let the designer read default content, build a
    /// preview and list template fields and images.
    /// </summary>
    [ToolboxItem(false)]
    [SmartTagAction(typeof(HtmlLookUpActions), nameof(HtmlLookUpActions.HtmlTemplate), @"Edit Html Template...", SmartTagActionType.CloseAfterExecute)]
    [SmartTagFilter(typeof(HtmlLookUpBaseFilter))]
    public class HtmlLookUpBase : LookUpEdit, ISupportInitialize, ISupportDefaultDxHtmlContent, ISupportCustomDxHtmlPreview, ICustomDxHtmlPreview, IDxHtmlDesignerDataProvider {
        /// <summary>
        /// An assembly-qualified type name is used instead of a type reference, so the template
        /// editor type is loaded by name only when an Editor attribute below is used.
        /// </summary>
        const string HtmlContentEditorTypeName = "DevExpress.XtraEditors.Design.HtmlContentEditor, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a";

        /// <summary>
        /// The cast uses as, so this is null when Properties is some other repository item type;
        /// that is why each forwarding member checks for null.
        /// </summary>
        protected HtmlLookUpBaseProperties BaseProperties { get { return Properties as HtmlLookUpBaseProperties; } }

        [DefaultValue(null), Localizable(true), Category("Text")]
        [SmartTagProperty("Header Label", "Text", SmartTagActionType.RefreshContentAfterExecute)]
        public string HeaderLabel {
            // With no settings the getter yields null and the setter drops the value.
            get { return BaseProperties?.HeaderLabel; }
            set {
                if(BaseProperties != null)
                    BaseProperties.HeaderLabel = value;
            }
        }

        [DefaultValue(null), Localizable(true), Category("Text")]
        [SmartTagProperty("Footer Label", "Text", SmartTagActionType.RefreshContentAfterExecute)]
        public string FooterLabel {
            get { return BaseProperties?.FooterLabel; }
            set {
                if(BaseProperties != null)
                    BaseProperties.FooterLabel = value;
            }
        }

        [Localizable(true), Category("Text")]
        [SmartTagProperty("Placeholder", "Text", SmartTagActionType.RefreshContentAfterExecute)]
        public string Placeholder {
            // Maps to the settings' NullValuePrompt, not to their Placeholder property. That is
            // why serialization goes through ShouldSerializePlaceholder and ResetPlaceholder below
            // rather than through a DefaultValue attribute.
            get { return BaseProperties?.NullValuePrompt; }
            set { 
                if(BaseProperties != null)
                    BaseProperties.NullValuePrompt = value;
            }
        }
        /// <summary>
        /// The ShouldSerialize/Reset naming pattern lets the component model find these methods for
        /// Placeholder; without settings nothing is serialized.
        /// </summary>
        protected bool ShouldSerializePlaceholder() {
            return BaseProperties != null && BaseProperties.ShouldSerializeNullValuePrompt();
        }
        protected void ResetPlaceholder() {
            if(BaseProperties != null)
                BaseProperties.ResetNullValuePrompt();
        }

        [Localizable(true), DefaultValue(11), DXCategory("Layout")]
        [SmartTagProperty("DropDownRowsCount", "Layout", SmartTagActionType.RefreshContentAfterExecute)]
        public int DropDownRowsCount {
            // The fallback of 11 matches the DefaultValue attribute and the settings'
            // SetDefaultDropDownRows.
            get { return BaseProperties?.DropDownRows ?? 11; }
            set {
                if(BaseProperties != null)
                    BaseProperties.DropDownRows = value;
            }
        }

        [DefaultValue(HtmlTextBoxBase.EditSize.Default), Localizable(true), DXCategory("Layout")]
        public HtmlTextBoxBase.EditSize EditorSize {
            // Falls back to the enum's default value when no settings exist.
            get { return BaseProperties?.EditorSize ?? default; }
            set {
                if(BaseProperties != null)
                    BaseProperties.EditorSize = value;
            }
        }

        /// <summary>
        /// Content serialization makes the designer write the template object's members into the
        /// existing instance; the property has no setter.
        /// </summary>
        [DXCategory("Layout"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Editor(HtmlContentEditorTypeName, typeof(UITypeEditor))]
        public HtmlTemplate HtmlTemplate { get { return BaseProperties?.HtmlTemplate; } }
        bool ShouldSerializeHtmlTemplate() { return BaseProperties != null && BaseProperties.ShouldSerializeHtmlTemplate(); }
        /// <summary>
        /// Unlike the other members, this reset does not check BaseProperties for null.
        /// </summary>
        void ResetHtmlTemplate() { BaseProperties.ResetHtmlTemplate(); }

        /// <summary>
        /// The initialization scope is forwarded to the settings, since they own the HTML template
        /// and the other state.
        /// </summary>
        void ISupportInitialize.BeginInit() { Properties.BeginInit(); }
        void ISupportInitialize.EndInit() { Properties.EndInit(); }
        /// <summary>
        /// Both values are loaded lazily by the settings and cached there; these accessors assume
        /// the settings exist.
        /// </summary>
        string ISupportDefaultDxHtmlContent.DefaultTemplate { get { return BaseProperties.DefaultTemplate; } }
        string ISupportDefaultDxHtmlContent.DefaultStyles { get { return BaseProperties.DefaultStyles; } }

        /// <summary>
        /// Read by ShowLeadingIconTooltip to decide whether the hint is anchored to the whole
        /// editor or to the icon bounds.
        /// </summary>
        [Category("ToolTip"), DefaultValue(HtmlTextBoxBase.EditToolTipAnchor.LeadingIcon)]
        public HtmlTextBoxBase.EditToolTipAnchor WarningTooltipAnchor {
            get => BaseProperties?.WarningToolTipAnchor ?? HtmlTextBoxBase.EditToolTipAnchor.LeadingIcon;
            set {
                if(BaseProperties != null)
                    BaseProperties.WarningToolTipAnchor = value;
            }
        }
        [Category("ToolTip")]
        public ToolTipLocation WarningToolTipLocation {
            // BottomCenter is also what the settings return while no value has been stored, so
            // both paths agree.
            get { return BaseProperties?.WarningToolTipLocation ?? ToolTipLocation.BottomCenter; }
            set {
                if(BaseProperties != null)
                    BaseProperties.WarningToolTipLocation = value;
            }
        }
        /// <summary>
        /// Serialization depends on whether the settings hold an explicit value. Setting
        /// BottomCenter while nothing is stored leaves the field null, because the settings' setter
        /// sees an equal value and returns, so nothing is written.
        /// </summary>
        bool ShouldSerializeWarningToolTipLocation() { return BaseProperties != null && BaseProperties.ShouldSerializeWarningToolTipLocation(); }
        void ResetWarningToolTipLocation() {
            if(BaseProperties != null)
                BaseProperties.ResetWarningToolTipLocation();
        }
        /// <summary>
        /// Editors created through this factory always get the HTML settings, so BaseProperties is
        /// non-null in normal use.
        /// </summary>
        protected override RepositoryItem CreateRepositoryItemCore() {
            return new HtmlLookUpBaseProperties();
        }
        protected override TextEditController.TextEditController CreateEditControllerInstance() {
            return new HtmlLookUpBaseController(this);
        }
        /// <summary>
        /// Advanced mode is forced on. RaiseQueryAdvancedMode turns Default into True but keeps an
        /// explicit True or False from the caller.
        /// </summary>
        protected internal override bool AdvancedMode { get { return true; } }
        protected override DefaultBoolean RaiseQueryAdvancedMode(DefaultBoolean useAdvancedMode) {
            return useAdvancedMode == DefaultBoolean.Default ? DefaultBoolean.True : useAdvancedMode;
        }
        /// <summary>
        /// A direct cast, so it throws if ViewInfo is any other type; the settings' CreateViewInfo
        /// is what makes it this type.
        /// </summary>
        HtmlLookUpBaseProperties.HtmlLookUpBaseViewInfo HtmlLookUpViewInfo { get { return (HtmlLookUpBaseProperties.HtmlLookUpBaseViewInfo)ViewInfo; } }
        /// <summary>
        /// Marks the root element's styles for recalculation before the base creates the handle.
        /// </summary>
        protected override void OnHandleCreated(EventArgs e) {
            HtmlLookUpViewInfo.UpdateRootElementStyle();
            base.OnHandleCreated(e);
        }
        /// <summary>
        /// The style is invalidated after the base has applied the new look and feel; the context
        /// takes its skin provider from the settings' LookAndFeel.
        /// </summary>
        protected override void OnLookAndFeelChanged(object sender, EventArgs e) {
            base.OnLookAndFeelChanged(sender, e);
            HtmlLookUpViewInfo.UpdateRootElementStyle();
        }
        /// <summary>
        /// Mirrors Enabled onto the root element right away. CalcRootInfo also sets this flag again
        /// on every layout pass.
        /// </summary>
        protected override void OnEnabledChanged(EventArgs e) {
            base.OnEnabledChanged(e);
            HtmlLookUpViewInfo.SetRootElementEnabled(Enabled);
        }
        /// <summary>
        /// The view info is told first; it notifies the context and gives the border part its
        /// focused state, and only then does the base handle focus.
        /// </summary>
        protected override void OnGotFocus(EventArgs e) {
            HtmlLookUpViewInfo.OnGotFocus();
            base.OnGotFocus(e);
        }
        /// <summary>
        /// The mirror of OnGotFocus: the border part loses its focused state and the context is
        /// notified before the base runs.
        /// </summary>
        protected override void OnLostFocus(EventArgs e) {
            HtmlLookUpViewInfo.OnLostFocus();
            base.OnLostFocus(e);
        }
        /// <summary>
        /// Any non-empty ErrorText puts the root element into its invalid state. Texts are
        /// invalidated so bound labels are shown again; OnErrorInfoChanged below does the same.
        /// </summary>
        protected override void OnErrorTextChanged() {
            base.OnErrorTextChanged();
            HtmlLookUpViewInfo.SetInvalid(!string.IsNullOrEmpty(ErrorText));
            HtmlLookUpViewInfo.UpdateRootElementTexts();
        }
        protected internal override void OnErrorInfoChanged() {
            base.OnErrorInfoChanged();
            HtmlLookUpViewInfo.SetInvalid(!string.IsNullOrEmpty(ErrorText));
            HtmlLookUpViewInfo.UpdateRootElementTexts();
        }
        /// <summary>
        /// When mask settings exist, the base is not called, so auto-suggest does not change the
        /// inner editor's selection.
        /// </summary>
        protected override void UpdateInnerEditorSelectionOnAutoSuggest(int start, int length) {
            if(Properties.HasMaskSettings)
                return;
            base.UpdateInnerEditorSelectionOnAutoSuggest(start, length);
        }
        /// <summary>
        /// Falls back to the shared default controller when none is assigned.
        /// </summary>
        protected virtual ToolTipController GetToolTipController() { return ToolTipController ?? ToolTipController.DefaultController; }
        /// <summary>
        /// Returns false here. OnPartMouseOver returns this value, and true marks the mouse-over
        /// event as handled.
        /// </summary>
        protected internal virtual bool QueryLeadingIconTooltip() {
            return false;
        }
        /// <summary>
        /// With the Editor anchor the hint is placed relative to this control. Otherwise it appears
        /// at the bottom-left corner of ObjectBounds: bounds at (10, 5) sized 16×16 give the point
        /// (10, 21).
        /// </summary>
        protected virtual void ShowLeadingIconTooltip(ToolTipController controller, ToolTipControllerShowEventArgs showArgs) {
            if(WarningTooltipAnchor == HtmlTextBoxBase.EditToolTipAnchor.Editor)
                controller.ShowHint(showArgs, this);
            else
                controller.ShowHint(showArgs, new Point(showArgs.ObjectBounds.Left, showArgs.ObjectBounds.Bottom));
        }
        protected virtual void HideLeadingIconTooltip() {
            GetToolTipController()?.HideHint();
        }
        /// <summary>
        /// Called when the drop-down icon part gets a mouse-down while the popup is closed. The
        /// result of StartAutoSuggest becomes the handled flag of that mouse event.
        /// </summary>
        protected internal virtual bool OnShowDropDown() {
            return StartAutoSuggest();
        }
        /// <summary>
        /// The popup is placed below the border part. An editor at (100, 200) with a border bottom
        /// of 32 gives (100, 232). With no view info the border bounds are empty, so the popup
        /// opens at the editor location.
        /// </summary>
        protected override Point GetDropDownOrigin(Point editorLocation) {
            return BaseProperties.GetDropDownOrigin(editorLocation);
        }
        ICustomDxHtmlPreview ISupportCustomDxHtmlPreview.CreatePreview() { return CreateHtmlEditorPreview(); }
        /// <summary>
        /// Returns no custom preview here; derived editors may supply one.
        /// </summary>
        protected virtual ICustomDxHtmlPreview CreateHtmlEditorPreview() { return null; }
        /// <summary>
        /// Reading Control switches the settings into preview mode, where unknown fields show as
        /// placeholders instead of throwing. The flag is never cleared.
        /// </summary>
        Control ICustomDxHtmlPreview.Control {
            get {
                BaseProperties?.SetIsPreview();
                return this;
            }
        }
        /// <summary>
        /// Copies the designer's template into the existing HtmlTemplate instance, which is the one
        /// the settings listen to for changes, instead of replacing it.
        /// </summary>
        void ICustomDxHtmlPreview.UpdatePreview(HtmlTemplate template) { HtmlTemplate.Assign(template); }
        string[] IDxHtmlDesignerDataProvider.GetFields() {
            return BaseProperties?.GetFields();
        }
        object IDxHtmlDesignerDataProvider.GetHtmlImages() {
            return BaseProperties?.GetHtmlImages();
        }

        /// <summary>
        /// Holds the editor settings together with the HTML machinery: the template, the lazily
        /// loaded default assets, the lazily created context, the part lookup, the part texts and
        /// images, and the OnPart* event hooks.
        /// </summary>
        public class HtmlLookUpBaseProperties : RepositoryItemLookUpEdit, ISupportDefaultDxHtmlContent {
            /// <summary>
            /// These back the label properties. sPlaceholder is separate from NullValuePrompt,
            /// which the control's Placeholder uses.
            /// </summary>
            string sHeaderLabel;
            string sFooterLabel;
            string sPlaceholder;

            /// <summary>
            /// NullText starts empty instead of the base default. The template is created and
            /// subscribed here, and Dispose removes the handler.
            /// </summary>
            public HtmlLookUpBaseProperties() {
                this.fNullText = string.Empty;
                HtmlTemplate = new HtmlTemplate();
                HtmlTemplate.PropertyChanged += OnHtmlTemplateChanged;
            }
            protected override void Dispose(bool disposing) {
                if(HtmlTemplate != null)
                    HtmlTemplate.PropertyChanged -= OnHtmlTemplateChanged;
                base.Dispose(disposing);
            }
            /// <summary>
            /// Matches the fallback of 11 used by the control's DropDownRowsCount.
            /// </summary>
            protected override int SetDefaultDropDownRows() {
                return 11;
            }

            public override BaseEdit CreateEditor() {
                return new HtmlLookUpBase();
            }
            /// <summary>
            /// When no tag is given, the settings object itself becomes the mask text input tag.
            /// </summary>
            protected internal override object GetCustomMaskTextInputTag(object tag) {
                return tag ?? this;
            }
            /// <summary>
            /// Left empty so no default editor button is created; the template's dropDownIcon part
            /// takes its place.
            /// </summary>
            public override void CreateDefaultButton() {

            }
            public override BaseEditPainter CreatePainter() {
                return new HtmlLookUpBasePainter();
            }
            public override BaseEditViewInfo CreateViewInfo() {
                return new HtmlLookUpBaseViewInfo(this);
            }
            /// <summary>
            /// Hidden from the property grid and from serialization. The base options still feed
            /// the leading icon image and its visibility.
            /// </summary>
            [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public new ContextImageOptions ContextImageOptions { get { return base.ContextImageOptions; } }
            /// <summary>
            /// Matches the empty NullText set in the constructor, so only a non-empty value is
            /// written.
            /// </summary>
            protected override bool ShouldSerializeNullText() { return NullText != string.Empty; }
            protected override void ResetNullText() { NullText = string.Empty; }
            /// <summary>
            /// Each label setter skips equal values, using ordinal string equality, so change
            /// notifications fire only on real changes.
            /// </summary>
            [DefaultValue(null), DXCategory("Appearance"), Localizable(true)]
            public string HeaderLabel {
                get { return sHeaderLabel; }
                set {
                    if(HeaderLabel == value)
                        return;
                    sHeaderLabel = value;
                    OnPropertiesChanged();
                }
            }

            [DefaultValue(null), DXCategory("Appearance"), Localizable(true)]
            public string FooterLabel {
                get { return sFooterLabel; }
                set {
                    if(FooterLabel == value)
                        return;
                    sFooterLabel = value;
                    OnPropertiesChanged();
                }
            }

            [DefaultValue(null), DXCategory("Appearance"), Localizable(true)]
            public string Placeholder {
                get { return sPlaceholder; }
                set {
                    if(Placeholder == value)
                        return;
                    sPlaceholder = value;
                    OnPropertiesChanged();
                }
            }

            /// <summary>
            /// A change reapplies the size CSS classes at once. If no root element has been built
            /// yet the part fields are null and nothing happens; FindParts applies the size later.
            /// </summary>
            HtmlTextBoxBase.EditSize editorSizeTypeCore;
            [DefaultValue(HtmlTextBoxBase.EditSize.Default)]
            public HtmlTextBoxBase.EditSize EditorSize {
                get { return editorSizeTypeCore; }
                set {
                    if(editorSizeTypeCore == value) return;
                    editorSizeTypeCore = value;
                    OnEditorSizeChanged(value);
                }
            }

            protected virtual void OnEditorSizeChanged(HtmlTextBoxBase.EditSize value) {
                SetEditorSizeForParts(value);
            }

            /// <summary>
            /// Stored without a change notification; it is read only when a hint is shown.
            /// </summary>
            HtmlTextBoxBase.EditToolTipAnchor warningToolTipAnchorCore;
            protected internal HtmlTextBoxBase.EditToolTipAnchor WarningToolTipAnchor {
                get { return warningToolTipAnchorCore; }
                set {
                    warningToolTipAnchorCore = value;
                }
            }
            /// <summary>
            /// Nullable so that "never set" can be told apart from an explicit value;
            /// ShouldSerializeWarningToolTipLocation relies on this.
            /// </summary>
            ToolTipLocation? warningToolTipLocationCore;

            protected internal ToolTipLocation WarningToolTipLocation {
                get { return warningToolTipLocationCore ?? ToolTipLocation.BottomCenter; }
                set {
                    if(WarningToolTipLocation == value)
                        return;
                    warningToolTipLocationCore = value;
                    OnPropertiesChanged(new PropertyChangedEventArgs(nameof(WarningToolTipLocation)));
                }
            }
            protected internal bool ShouldSerializeWarningToolTipLocation() { return warningToolTipLocationCore != null; }
            protected internal void ResetWarningToolTipLocation() {
                warningToolTipLocationCore = null;
            }

            /// <summary>
            /// The class names from the template are captured once per root element, so size
            /// classes are appended to them and do not pile up. For example, "border" with size
            /// Large becomes "border border-large", and switching to Small gives "border
            /// border-small".
            /// </summary>
            string borderClassNameOriginal;
            string editBoxClassNameOriginal;
            string leadingIconClassNameOriginal;
            string dropDownIconClassNameOriginal;
            DxHtmlElement headerElement;
            DxHtmlElement borderElement;
            DxHtmlElement editBoxElement;
            DxHtmlElement leadingIconElement;
            DxHtmlElement dropDownIconElement;
            DxHtmlElement footerElement;
            /// <summary>
            /// Shared identity keys for the parts dictionary. Because they are plain objects,
            /// object.Equals compares them by reference.
            /// </summary>
            protected static readonly object header = new object();
            protected static readonly object footer = new object();
            protected static readonly object border = new object();
            protected static readonly object editBox = new object();
            protected static readonly object leadingIcon = new object();
            protected static readonly object dropDownIcon = new object();

            /// <summary>
            /// Runs each time a root element is built. It fills both the dictionary and the fields,
            /// and an entry is written for each of the six keys even when an id is not in the
            /// markup. It then captures the original class names and applies the current size.
            /// </summary>
            protected virtual void FindParts(Dictionary<object, DxHtmlElement> parts, DxHtmlRootElement element) {
                headerElement = parts[header] = element.FindElementById("header");
                borderElement = parts[border] = element.FindElementById("border");
                editBoxElement = parts[editBox] = element.FindElementById("editBox");
                leadingIconElement = parts[leadingIcon] = element.FindElementById("leadingIcon");
                dropDownIconElement = parts[dropDownIcon] = element.FindElementById("dropDownIcon");
                footerElement = parts[footer] = element.FindElementById("footer");
                InitializePartsOriginalClassNames();
                SetEditorSizeForParts(EditorSize);
            }
            protected virtual void InitializePartsOriginalClassNames() {
                if(borderElement != null)
                    borderClassNameOriginal = borderElement.ClassName;
                if(editBoxElement != null)
                    editBoxClassNameOriginal = editBoxElement.ClassName;
                if(leadingIconElement != null)
                    leadingIconClassNameOriginal = leadingIconElement.ClassName;
                if(dropDownIconElement != null)
                    dropDownIconClassNameOriginal = dropDownIconElement.ClassName;
            }
            protected virtual void SetEditorSizeForParts(HtmlTextBoxBase.EditSize value) {
                // The enum name is lower-cased, so EditSize.Default adds classes such as
                // "border-default" and "edit-box-default".
                string currentSize = value.ToString().ToLowerInvariant();
                if(borderElement != null)
                    borderElement.ClassName = borderClassNameOriginal + " border-" + currentSize;
                if(editBoxElement != null)
                    editBoxElement.ClassName = editBoxClassNameOriginal + " edit-box-" + currentSize;
                if(leadingIconElement != null)
                    leadingIconElement.ClassName = leadingIconClassNameOriginal + " leading-icon-" + currentSize;
                if(dropDownIconElement != null)
                    dropDownIconElement.ClassName = dropDownIconClassNameOriginal + " dropdown-icon-" + currentSize;
            }

            /// <summary>
            /// Only the header, leading icon, drop-down icon and footer can be hidden; the border
            /// and editBox parts are never changed here. It runs before each Calc so hidden parts
            /// do not take layout space.
            /// </summary>
            protected virtual void CalcPartsVisibility(Dictionary<object, DxHtmlElement> parts, object editValue) {
                if(headerElement != null)
                    headerElement.Hidden = !IsHeaderVisible();
                if(leadingIconElement != null)
                    leadingIconElement.Hidden = !IsLeadingIconVisible();
                if(dropDownIconElement != null)
                    dropDownIconElement.Hidden = !IsDropDownIconVisible();
                if(footerElement != null)
                    footerElement.Hidden = !IsFooterVisible();
            }
            /// <summary>
            /// Only the border, leadingIcon and editBox keys map to bounds; any other key, or a
            /// part missing from the markup, gives Rectangle.Empty. The bounds come from the last
            /// Calc.
            /// </summary>
            protected virtual Rectangle CalcPartBounds(Dictionary<object, DxHtmlElement> parts, object partKey) {
                if(object.Equals(partKey, border) && borderElement != null)
                    return borderElement.AbsoluteBounds;
                if(object.Equals(partKey, leadingIcon) && leadingIconElement != null)
                    return leadingIconElement.AbsoluteBounds;
                if(object.Equals(partKey, editBox) && editBoxElement != null)
                    return editBoxElement.AbsoluteBounds;
                return Rectangle.Empty;
            }
            bool isPreviewCore;
            protected bool IsPreview { get { return isPreviewCore; } }
            protected internal void SetIsPreview() {
                isPreviewCore = true;
            }

            /// <summary>
            /// The field names offered to the template designer; they match the names GetPartText
            /// resolves.
            /// </summary>
            protected internal virtual string[] GetFields() {
                return new string[] { nameof(HeaderLabel), nameof(FooterLabel) };
            }
            protected internal virtual object GetHtmlImages() {
                return HtmlImages;
            }
            /// <summary>
            /// The header falls back to the advanced-mode label only when HeaderLabel is null.
            /// Other names throw unless preview mode is on, where a name such as "Value" is shown
            /// as "{Value}".
            /// </summary>
            protected virtual string GetPartText(string partName) {
                if(partName == nameof(HeaderLabel))
                    return HeaderLabel ?? AdvancedModeOptions.Label;
                if(partName == nameof(FooterLabel))
                    return FooterLabel;
                if(IsPreview)
                    return "{" + partName + "}";
                throw new NotSupportedException();
            }
            /// <summary>
            /// Only the LeadingIcon field yields an image, taken from the context image options for
            /// the current object state. Other names return null in preview and throw otherwise.
            /// </summary>
            protected virtual object GetPartImage(string partName, ObjectState state) {
                if(partName == "LeadingIcon")
                    return ContextImageOptions.GetImage(LookAndFeel, state);
                if(IsPreview)
                    return null;
                throw new NotSupportedException();
            }

            /// <summary>
            /// The header shows when either its own label or the advanced-mode label is non-empty.
            /// </summary>
            protected virtual bool IsHeaderVisible() {
                return !string.IsNullOrEmpty(HeaderLabel) || !string.IsNullOrEmpty(AdvancedModeOptions.Label);
            }
            protected virtual bool IsLeadingIconVisible() {
                return ContextImageOptions.HasImage;
            }
            protected virtual bool IsDropDownIconVisible() {
                // The drop-down icon is shown only once a data source is assigned.
                return DataSource != null;
            }
            /// <summary>
            /// The footer also shows without a label whenever MaxLength is positive.
            /// </summary>
            protected virtual bool IsFooterVisible() {
                return !string.IsNullOrEmpty(FooterLabel) || MaxLength > 0;
            }

            /// <summary>
            /// A hit counts if the event comes from the element itself or from an element whose
            /// parent carries the id, as ParentHasId reports.
            /// </summary>
            protected bool IsLeadingIcon(DxHtmlElementEventArgs args) {
                return args.ElementId == "leadingIcon" || args.ParentHasId("leadingIcon");
            }
            protected bool IsDropDownIcon(DxHtmlElementEventArgs args) {
                return args.ElementId == "dropDownIcon" || args.ParentHasId("dropDownIcon");
            }
            /// <summary>
            /// Each hook returns true to have the context mark the mouse arguments as handled; the
            /// defaults return false.
            /// </summary>
            protected internal virtual bool OnPartLoad(DxHtmlElementEventArgs e) {
                return false;
            }
            protected internal virtual bool OnPartClick(DxHtmlElementMouseEventArgs args) {
                return false;
            }
            protected internal virtual bool OnPartDoubleClick(DxHtmlElementMouseEventArgs args) {
                return false;
            }
            /// <summary>
            /// Opens the drop-down only for the icon part while the popup is closed. The owner is
            /// cast to HtmlLookUpBase, so an owner of another type throws.
            /// </summary>
            protected internal virtual bool OnPartMouseDown(DxHtmlElementMouseEventArgs args) {
                if(IsDropDownIcon(args) && OwnerEdit != null && !OwnerEdit.IsPopupOpen)
                    return ((HtmlLookUpBase)OwnerEdit).OnShowDropDown();
                return false;
            }
            protected internal virtual bool OnPartMouseUp(DxHtmlElementMouseEventArgs args) {
                return false;
            }
            protected internal virtual bool OnPartMouseMove(DxHtmlElementMouseEventArgs args) {
                return false;
            }
            protected internal virtual bool OnPartMouseOut(DxHtmlElementMouseEventArgs args) {
                return false;
            }
            /// <summary>
            /// Over the leading icon, with the popup closed, the owner decides whether a tooltip is
            /// shown and whether the event counts as handled.
            /// </summary>
            protected internal virtual bool OnPartMouseOver(DxHtmlElementMouseEventArgs args) {
                if(IsLeadingIcon(args) && OwnerEdit != null && !OwnerEdit.IsPopupOpen)
                    return ((HtmlLookUpBase)OwnerEdit).QueryLeadingIconTooltip();
                return false;
            }
            protected internal virtual bool OnPartSetCursor(DxHtmlElementBase element) {
                return false;
            }
            /// <summary>
            /// This and the helpers below reach the view info through OwnerEdit. Without an owner
            /// they return Empty or do nothing.
            /// </summary>
            protected Rectangle GetPartBounds(object part) {
                var vi = (HtmlLookUpBaseViewInfo)OwnerEdit?.ViewInfo;
                if(vi == null)
                    return Rectangle.Empty;
                return vi.GetPartBounds(part);
            }
            /// <summary>
            /// The style of the whole root element is invalidated; the part argument does not
            /// narrow it.
            /// </summary>
            protected void InvalidatePart(object part) {
                var vi = (HtmlLookUpBaseViewInfo)OwnerEdit?.ViewInfo;
                if(vi != null)
                    vi.UpdateRootElementStyle();
            }
            protected void InvalidatePartText(object part) {
                var vi = (HtmlLookUpBaseViewInfo)OwnerEdit?.ViewInfo;
                if(vi != null)
                    vi.InvalidatePartText(part);
            }
            protected void UpdatePartVisibility(object editValue) {
                var vi = (HtmlLookUpBaseViewInfo)OwnerEdit?.ViewInfo;
                if(vi != null)
                    vi.InvalidatePartVisibility(editValue);
            }
            /// <summary>
            /// Runs the delegate on the part's element. It then either performs a full layout
            /// change, passing the invalidate flag along, or only repaints when invalidateControl
            /// is set. Nothing happens without a view info or a delegate.
            /// </summary>
            protected void UpdatePart(object part, Action<DxHtmlElement> update, bool invalidateControl = false, bool performLayoutChanged = false) {
                var vi = (HtmlLookUpBaseViewInfo)OwnerEdit?.ViewInfo;
                if(vi != null && update != null) {
                    vi.UpdatePart(part, update);
                    if(performLayoutChanged) {
                        OwnerEdit.LayoutChangedCore(invalidateControl);
                    }
                    else {
                        if(invalidateControl) {
                            OwnerEdit.Invalidate();
                        }
                    }
                }
            }
            protected void InvokeControllerAction(Action<TextEditController.TextEditController> action) {
                var controller = (HtmlLookUpBaseController)OwnerEdit?.EditController;
                if(controller != null && action != null)
                    action(controller);
            }
            /// <summary>
            /// Once the owner reports itself modified, layout is recalculated and the control
            /// repainted.
            /// </summary>
            protected internal override void RaiseModified(EventArgs e) {
                base.RaiseModified(e);
                if(OwnerEdit != null && OwnerEdit.IsModified)
                    OwnerEdit.LayoutChangedCore(true);
            }
            protected internal virtual Point GetDropDownOrigin(Point editorLocation) {
                Rectangle borderBounds = GetPartBounds(border);
                return new Point(editorLocation.X, editorLocation.Y + borderBounds.Bottom);
            }

            /// <summary>
            /// Hidden from serialization at this level; the control's HtmlTemplate property
            /// serializes its content.
            /// </summary>
            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Editor(HtmlContentEditorTypeName, typeof(UITypeEditor))]
            public HtmlTemplate HtmlTemplate { get; private set; }
            protected internal bool ShouldSerializeHtmlTemplate() { return HtmlTemplate.ShouldSerialize(); }
            /// <summary>
            /// Clearing both strings makes GetActualTemplate and GetActualStyles fall back to the
            /// embedded defaults.
            /// </summary>
            protected internal void ResetHtmlTemplate() { HtmlTemplate.Set(string.Empty, string.Empty); }
            /// <summary>
            /// Any template change drops the built root element and its parts, so the next layout
            /// pass rebuilds them from the new markup. The layout change is skipped while loading.
            /// </summary>
            void OnHtmlTemplateChanged(object sender, PropertyChangedEventArgs e) {
                var vi = (HtmlLookUpBaseViewInfo)OwnerEdit?.ViewInfo;
                if(vi != null)
                    vi.OnResetTemplate();
                if(!IsLoading) LayoutChanged();
            }

            /// <summary>
            /// Loaded at most once per settings instance from embedded resources under AssetsRoot,
            /// then cached.
            /// </summary>
            string defaultTemplateCore, defaultStyleCore;
            internal string DefaultTemplate { get { return defaultTemplateCore ?? (defaultTemplateCore = LoadDefaultTemplate()); } }
            internal string DefaultStyles { get { return defaultStyleCore ?? (defaultStyleCore = LoadDefaultStyles()); } }
            const string AssetsRoot = "DevExpress.XtraEditors.HtmlEditors.Assets.";
            protected virtual string LoadDefaultTemplate() {
                return HtmlCssAssets.Load(typeof(HtmlLookUpBase).Assembly, AssetsRoot + "HtmlLookUp.html");
            }
            protected virtual string LoadDefaultStyles() {
                return HtmlCssAssets.Load(typeof(HtmlLookUpBase).Assembly, AssetsRoot + "HtmlLookUp.css");
            }
            /// <summary>
            /// Markup and styles are chosen independently, so custom markup can be combined with
            /// the default CSS. A null or empty value selects the default.
            /// </summary>
            protected virtual string GetActualTemplate() {
                if(!string.IsNullOrEmpty(HtmlTemplate.Template))
                    return HtmlTemplate.Template;
                return DefaultTemplate;
            }
            protected virtual string GetActualStyles() {
                if(!string.IsNullOrEmpty(HtmlTemplate.Styles))
                    return HtmlTemplate.Styles;
                return DefaultStyles;
            }
            string ISupportDefaultDxHtmlContent.DefaultTemplate { get { return DefaultTemplate; } }
            string ISupportDefaultDxHtmlContent.DefaultStyles { get { return DefaultStyles; } }
            DxHtmlContext contextCore;
            /// <summary>
            /// One context per settings object, created on first use and reused for every root
            /// element.
            /// </summary>
            protected DxHtmlContext Context { get { return contextCore ?? (contextCore = CreateContext()); } }
            protected virtual DxHtmlContext CreateContext() {
                return new HtmlLookUpContext(this);
            }
            /// <summary>
            /// Connects the HTML engine to these settings: it supplies the sender, the skin
            /// provider, the container and the right-to-left flag, and it turns element events into
            /// the OnPart* hooks.
            /// </summary>
            protected class HtmlLookUpContext : DxHtmlContext {
                readonly HtmlLookUpBaseProperties properties;
                public HtmlLookUpContext(HtmlLookUpBaseProperties properties) {
                    this.properties = properties;
                }
                protected sealed override object SenderCore { get { return properties; } }
                public sealed override ISkinProvider SkinProvider { get { return properties.LookAndFeel; } }
                protected sealed override object GetContainerCore() {
                    return DxHtmlBinderHelper.FindContainer(properties.OwnerEdit);
                }
                /// <summary>
                /// Blur and focus events are ignored here; focus is driven by the view info's
                /// OnGotFocus and OnLostFocus.
                /// </summary>
                protected override void RaiseBlurCore(DxHtmlElementEventArgs e) {
                }
                protected override void RaiseFocusCore(DxHtmlElementEventArgs e) {
                }
                protected override void RaiseLoadCore(DxHtmlElementEventArgs e) {
                    properties.OnPartLoad(e);
                }
                protected override void RaiseMouseClickCore(DxHtmlElementMouseEventArgs e) {
                    // The DX mouse arguments are built from the original mouse arguments, so
                    // setting Handled here is seen by the code that raised the event.
                    var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
                    if(properties.OnPartClick(e))
                        mouseArgs.Handled = true;
                }
                protected override void RaiseMouseDoubleClickCore(DxHtmlElementMouseEventArgs e) {
                    var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
                    if(properties.OnPartDoubleClick(e))
                        mouseArgs.Handled = true;
                }
                protected override void RaiseMouseDownCore(DxHtmlElementMouseEventArgs e) {
                    var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
                    if(properties.OnPartMouseDown(e))
                        mouseArgs.Handled = true;
                }
                protected override void RaiseMouseUpCore(DxHtmlElementMouseEventArgs e) {
                    var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
                    if(properties.OnPartMouseUp(e))
                        mouseArgs.Handled = true;
                }
                protected override void RaiseMouseMoveCore(DxHtmlElementMouseEventArgs e) {
                    var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
                    if(properties.OnPartMouseMove(e))
                        mouseArgs.Handled = true;
                }
                protected override void RaiseMouseOutCore(DxHtmlElementMouseEventArgs e) {
                    var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
                    if(properties.OnPartMouseOut(e))
                        mouseArgs.Handled = true;
                }
                protected override void RaiseMouseOverCore(DxHtmlElementMouseEventArgs e) {
                    var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
                    if(properties.OnPartMouseOver(e))
                        mouseArgs.Handled = true;
                }
                /// <summary>
                /// The hook's return value is not used for cursor changes.
                /// </summary>
                protected override void SetCursor(DxHtmlElementBase element) {
                    properties.OnPartSetCursor(element);
                }
                /// <summary>
                /// When the engine invalidates the root element, the view info is marked not ready
                /// so layout is recalculated, and then the control repaints.
                /// </summary>
                protected override void OnInvalidatedCallback(DxHtmlRootElement root) {
                    var editor = properties.OwnerEdit;
                    if(editor != null) {
                        var vi = editor.ViewInfo;
                        if(vi != null)
                            vi.IsReady = false;
                        editor.Invalidate();
                    }
                }
                public override bool GetRightToLeft() {
                    return properties.OwnerEdit != null && properties.OwnerEdit.IsRightToLeft();
                }

            }
            /// <summary>
            /// Renders the whole root element inside DrawBorder. The other overrides are empty, so
            /// the skin's background, text-box area, focus rectangle, context image and error icon
            /// are not drawn; the template provides these visuals.
            /// </summary>
            protected class HtmlLookUpBasePainter : TextEditPainter {
                protected override bool IsDrawBorderLast(ControlGraphicsInfoArgs info) {
                    return false;
                }
                protected override void DrawBorder(ControlGraphicsInfoArgs info) {
                    var vi = info.ViewInfo as HtmlLookUpBaseViewInfo;
                    // Assumes the view info is this type and already holds a built root element;
                    // CalcClientRect builds it during layout.
                    using(var cache = new GraphicsCacheDxHtmlWrapper(info.Cache, vi.LookAndFeel))
                        vi.RootElement.Draw(cache);
                }
                protected override void DrawBackgroundCore(ControlGraphicsInfoArgs info) {

                }
                protected override void DrawTextBoxArea(ControlGraphicsInfoArgs info) {

                }
                protected override void DrawFocusRect(ControlGraphicsInfoArgs info) {

                }
                protected override void DrawContextImage(ControlGraphicsInfoArgs info) {

                }
                protected override void DrawErrorIcon(ControlGraphicsInfoArgs info) {

                }
            }

            /// <summary>
            /// Owns the root element and the parts dictionary. It builds them on demand in
            /// CalcRootInfo and takes the editor's layout rectangles from the parts' bounds.
            /// </summary>
            protected internal class HtmlLookUpBaseViewInfo : LookUpEditViewInfo, IDxHtmlClient {
                /// <summary>
                /// One parser is shared by all instances; it parses the active CSS each time a root
                /// element is built.
                /// </summary>
                static readonly CssParser customParser = new CssParser();
                public HtmlLookUpBaseViewInfo(HtmlLookUpBaseProperties item) : base(item) {
                }
                public override void Dispose() {
                    OnResetTemplate();
                    base.Dispose();
                }
                DxHtmlRootElement rootElement;
                /// <summary>
                /// Dropping the root element means the next CalcRootInfo builds a new one, and
                /// FindParts fills the cleared dictionary again.
                /// </summary>
                protected internal void OnResetTemplate() {
                    rootElement = null;
                    if(parts != null)
                        parts.Clear();
                }
                protected internal override bool UseBackgroundSkinElement { get { return false; } }
                protected internal override bool DrawBackgroundSkinElement { get { return false; } }
                readonly Dictionary<object, DxHtmlElement> parts = new Dictionary<object, DxHtmlElement>();
                public DxHtmlRootElement RootElement { get { return rootElement; } }
                HtmlLookUpBaseProperties Properties { get { return Item as HtmlLookUpBaseProperties; } }
                DxHtmlRootElement IDxHtmlClient.Element { get { return rootElement; } }
                /// <summary>
                /// Images are given only for field bindings; references by image id return null.
                /// </summary>
                object IDxHtmlClient.GetImage(string imageIdOrFieldName, bool isField, DxHtmlElementBase element) {
                    if(!isField)
                        return null;
                    return Properties.GetPartImage(imageIdOrFieldName, State);
                }
                /// <summary>
                /// Both the display value and the raw value of a field are the settings' part text.
                /// </summary>
                string IDxHtmlClient.GetDisplayValue(string fieldName, DxHtmlElementBase element) {
                    return Properties.GetPartText(fieldName);
                }
                object IDxHtmlClient.GetValue(string fieldName, DxHtmlElementBase element) {
                    return Properties.GetPartText(fieldName);
                }
                /// <summary>
                /// Lays out at the owner's width, or at the bounds width when there is no owner,
                /// with height 0, and reports the root element's natural height. A width of 200
                /// gives Calc(200, 0) and the height the content needs.
                /// </summary>
                protected override int CalcMinHeightCore(Graphics g) {
                    var cache = GInfo.Cache;
                    CalcRootInfo(cache, new Size(OwnerEdit?.Width ?? Bounds.Width, 0));
                    return RootElement.Size.Height;
                }
                /// <summary>
                /// The mask box is the editBox part's rectangle and the context image uses the
                /// leadingIcon part. The indexer throws unless the parts were found first, which
                /// CalcClientRect's CalcRootInfo does.
                /// </summary>
                protected override Rectangle CalcMaskBoxRect(Rectangle content, ref Rectangle contextImageBounds) {
                    contextImageBounds = Properties.CalcPartBounds(parts, HtmlLookUpBaseProperties.leadingIcon);
                    return parts[HtmlLookUpBaseProperties.editBox].AbsoluteBounds;
                }
                /// <summary>
                /// Building the root element here fills the parts. The border rectangle is the
                /// border part's bounds, and the client rectangle is its inner client area
                /// converted to absolute coordinates.
                /// </summary>
                protected override void CalcClientRect(Rectangle bounds) {
                    CalcRootInfo(GInfo.Cache, bounds.Size);
                    DxHtmlElement borderElement = parts[HtmlLookUpBaseProperties.border];
                    fBorderRect = borderElement.AbsoluteBounds;
                    fClientRect = borderElement.ViewInfo.GetAbsoluteRect(borderElement.ViewInfo.ClientRectangle);
                }
                /// <summary>
                /// No focus rectangle is computed; focus is shown through the border part's focused
                /// state.
                /// </summary>
                protected override void CalcFocusRect(Rectangle bounds) {
                    fFocusRect = Rectangle.Empty;
                }
                public override bool AllowDrawFocusRect {
                    get { return false; }
                    set { }
                }
                /// <summary>
                /// Texts bound to the template are refreshed whenever the edit value changes.
                /// </summary>
                protected override void OnEditValueChanged() {
                    base.OnEditValueChanged();
                    UpdateRootElementTexts();
                }
                /// <summary>
                /// Builds the root element lazily, syncs its Disabled flag and sets part visibility
                /// before Calc, so hidden parts do not affect the size or the positions.
                /// </summary>
                void CalcRootInfo(GraphicsCache cache, Size size) {
                    rootElement = rootElement ?? CreateRootElement();
                    using(var cacheWrapper = new GraphicsCacheDxHtmlWrapper(cache, LookAndFeel)) {
                        RootElement.Disabled = !Enabled;
                        Properties.CalcPartsVisibility(parts, EditValue);
                        RootElement.Calc(cacheWrapper, Point.Empty, size, PaintAppearance.GetFont(), PaintAppearance.GetForeColor());
                    }
                }
                /// <summary>
                /// Parses the active styles, lets the context create the element with this view
                /// info as its data client, and then records the named parts.
                /// </summary>
                DxHtmlRootElement CreateRootElement() {
                    var sheet = customParser.Parse(Properties.GetActualStyles());
                    var element = Properties.Context.Get(Properties.GetActualTemplate(), sheet, this);
                    Properties.FindParts(parts, element);
                    return element;
                }
                /// <summary>
                /// Does nothing until a root element exists; CalcRootInfo sets the flag once one is
                /// built.
                /// </summary>
                protected internal void SetRootElementEnabled(bool enabled) {
                    if(RootElement != null)
                        RootElement.Disabled = !enabled;
                }
                protected internal void SetInvalid(bool invalid) {
                    if(RootElement != null)
                        RootElement.Invalid = invalid;
                }
                protected internal void UpdateRootElementTexts() {
                    RootElement?.Invalidate(DxHtmlLayoutChangeActions.ElementText);
                }
                protected internal void UpdateRootElementStyle() {
                    RootElement?.Invalidate(DxHtmlLayoutChangeActions.Style);
                }
                /// <summary>
                /// Invalidates the style of the whole root element no matter which part is passed;
                /// InvalidatePartText below does the same for texts.
                /// </summary>
                protected internal void InvalidatePart(object part) {
                    RootElement?.Invalidate(DxHtmlLayoutChangeActions.Style);
                }
                protected internal void InvalidatePartText(object part) {
                    RootElement?.Invalidate(DxHtmlLayoutChangeActions.ElementText);
                }
                /// <summary>
                /// Recomputes visibility only; no layout is run here.
                /// </summary>
                protected internal void InvalidatePartVisibility(object editValue) {
                    Properties.CalcPartsVisibility(parts, editValue);
                }
                /// <summary>
                /// A null part, an unknown key, a part missing from the markup or a null delegate
                /// are all ignored.
                /// </summary>
                protected internal void UpdatePart(object part, Action<DxHtmlElement> update) {
                    if(part == null)
                        return;
                    DxHtmlElement element;
                    if(!parts.TryGetValue(part, out element))
                        return;
                    if(element != null && update != null)
                        update(element);
                }
                protected internal Rectangle GetPartBounds(object part) {
                    return Properties.CalcPartBounds(parts, part);
                }
                /// <summary>
                /// The context hears about focus before the border part is marked focused. On loss
                /// the border is cleared first, then the context. The indexer throws if no root
                /// element has been built yet.
                /// </summary>
                internal void OnGotFocus() {
                    Properties.Context.OnGotFocus(RootElement);
                    var border = parts[HtmlLookUpBaseProperties.border];
                    if(border != null)
                        border.Focus(true);
                }
                internal void OnLostFocus() {
                    var border = parts[HtmlLookUpBaseProperties.border];
                    if(border != null)
                        border.Focus(false);
                    Properties.Context.OnLostFocus(RootElement);
                }
                /// <summary>
                /// These forward raw mouse input to the context, which hit-tests the root element
                /// and raises the element events.
                /// </summary>
                internal void OnMouseDown(DXMouseEventArgs e) {
                    Properties.Context.OnMouseDown(RootElement, e);
                }
                internal void OnMouseMove(DXMouseEventArgs e) {
                    Properties.Context.OnMouseMove(RootElement, e);
                }
                internal void OnMouseUp(DXMouseEventArgs e) {
                    Properties.Context.OnMouseUp(RootElement, e);
                }
                internal void OnMouseLeave(EventArgs e) {
                    Properties.Context.OnMouseLeave();
                }
            }
        }
        /// <summary>
        /// Forwards mouse input to the HTML view info before the base handles it; mouse-leave is
        /// forwarded after the base.
        /// </summary>
        protected class HtmlLookUpBaseController : TextEditController.TextEditController {
            public HtmlLookUpBaseController(HtmlLookUpBase owner) : base(owner) { }
            public new HtmlLookUpBase Owner { get { return base.Owner as HtmlLookUpBase; } }
            HtmlLookUpBaseProperties.HtmlLookUpBaseViewInfo HtmlLookUpViewInfo { get { return (HtmlLookUpBaseProperties.HtmlLookUpBaseViewInfo)Owner.ViewInfo; } }

            /// <summary>
            /// The controller's view info and painter are replaced so its background and focus
            /// rectangle are not drawn over the HTML.
            /// </summary>
            protected override TextEditControllerViewInfo CreateViewInfo() {
                return new ControllerViewInfo(Owner);
            }
            protected override TextEditControllerPainter CreatePainter() {
                return new ControllerPainter();
            }
            public override void OnMouseDown(MouseEventArgs e) {
                // The same converted argument object goes to both the view info and the base, so a
                // Handled flag set by a part hook is seen by the base.
                var args = DXMouseEventArgs.GetMouseArgs(e);
                HtmlLookUpViewInfo.OnMouseDown(args);
                base.OnMouseDown(args);
            }
            public override void OnMouseMove(MouseEventArgs e) {
                var args = DXMouseEventArgs.GetMouseArgs(e);
                HtmlLookUpViewInfo.OnMouseMove(args);
                base.OnMouseMove(args);
            }
            public override void OnMouseUp(MouseEventArgs e) {
                var args = DXMouseEventArgs.GetMouseArgs(e);
                HtmlLookUpViewInfo.OnMouseUp(args);
                base.OnMouseUp(args);
            }
            public override void OnMouseLeave(EventArgs e) {
                base.OnMouseLeave(e);
                HtmlLookUpViewInfo.OnMouseLeave(e);
            }
            protected class ControllerViewInfo : TextEditControllerViewInfo {
                public ControllerViewInfo(HtmlLookUpBase owner) : base(owner) { }
            }
            protected class ControllerPainter : TextEditControllerPainter {
                protected override void DrawBackground(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {

                }
                protected override void DrawFocusRect(ControlGraphicsInfoArgs info) {

                }
            }
        }
        /// <summary>
        /// Hides smart-tag actions and properties of the lookup base that do not apply to this
        /// editor, such as masks, buttons, columns and data binding.
        /// </summary>
        public class HtmlLookUpBaseFilter : ControlFilter, ISmartTagFilter2 {
            readonly HashSet<string> hiddenActions = new HashSet<string>() {
                "EditMask", "Buttons", "Columns", "PopulateColumns", "CreateDataSource"
            };
            readonly HashSet<string> hiddenProperties = new HashSet<string>() {
                "Text"
            };
            readonly HashSet<string> hiddenActionProperties = new HashSet<string>() {
                "EditorType", "DataSource", "DisplayMember", "ValueMember"
            };
            /// <summary>
            /// Returning false hides the named action; other names follow the base filter.
            /// </summary>
            public override bool FilterMethod(string methodName, object actionMethodItem) {
                if(hiddenActions.Contains(methodName))
                    return false;
                return base.FilterMethod(methodName, actionMethodItem);
            }
            public override bool FilterProperty(MemberDescriptor descriptor) {
                if(hiddenProperties.Contains(descriptor.Name))
                    return false;
                return base.FilterProperty(descriptor);
            }
            /// <summary>
            /// The overload for action-list properties hides the listed names and shows all others,
            /// without asking the base.
            /// </summary>
            public bool FilterProperty(MemberDescriptor descriptor, object actionPropertyItem) {
                return !hiddenActionProperties.Contains(descriptor.Name);
            }
        }
        public class HtmlLookUpActions : ControlActions {
            /// <summary>
            /// Opens the HtmlTemplate property's editor through the component's designer, and does
            /// nothing when no designer is found.
            /// </summary>
            public void HtmlTemplate(IComponent component) {
                IDesigner designer = GetDesigner(component);
                if(designer != null)
                    EditorContextHelper.EditValue(designer, component, nameof(HtmlTemplate));
            }
        }
    }
}
