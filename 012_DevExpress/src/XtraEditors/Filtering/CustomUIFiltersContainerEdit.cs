/*
 * Hosts a custom UI filters template container inside an editor and keeps it in step with
 * EditValue. The container is created lazily, and only once the control has a handle or
 * per-monitor DPI awareness is on; until then the getter returns null. When the handle is created,
 * and on each EditValue change, the value is pushed into the container as its filters object. The
 * container's template control serves as the inner control: it receives focus and supplies the
 * editor's min and max sizes. Dispose releases the container.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.DPI;
using DevExpress.XtraEditors.Filtering;
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors.Filtering.Repository;

namespace DevExpress.XtraEditors.Filtering {
	[ToolboxItem(false)]
	public class CustomUIFiltersContainerEdit : BaseEdit {
		/// <summary>
		/// Created by the UIFiltersContainer getter and released in Dispose; stays null while
		/// AllowCreateUIEditorContainer is false.
		/// </summary>
		CustomUIFiltersTemplateContainer uiFiltersContainerCore;

		public CustomUIFiltersContainerEdit() {
			AccessibleName = String.Empty;
			AccessibleRole = System.Windows.Forms.AccessibleRole.None;
		}
		protected override void Dispose(bool disposing) {
			if(disposing && uiFiltersContainerCore != null) {
				uiFiltersContainerCore.Dispose();
				uiFiltersContainerCore = null;
			}
			base.Dispose(disposing);
		}
		/// <summary>
		/// Sealed so Properties always holds this repository item type; the as-cast in the
		/// Properties getter would otherwise yield null.
		/// </summary>
		protected sealed override void CreateRepositoryItem() {
			fProperties = new RepositoryItemCustomUIFiltersContainerEdit();
			Properties.SetOwnerEdit(this);
		}
		public sealed override string EditorTypeName { get { return "CustomUIFiltersContainerEdit"; } }
		[
		Description(""), DXCategory("Properties"),
#pragma warning disable DX0025
		SmartTagSearchNestedProperties,
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
#pragma warning restore DX0025
		]
		public new RepositoryItemCustomUIFiltersContainerEdit Properties { get { return base.Properties as RepositoryItemCustomUIFiltersContainerEdit; } }
		[
		Description(""), DXCategory("Properties"),
		Browsable(false), DefaultValue(null),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
		]
		public ICustomUIFilterTemplateProvider TemplateProvider { get; set; }
		[
		Description(""), DXCategory("Properties"),
		Browsable(false), DefaultValue(null),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
		]
		public ICustomUIFiltersTemplateSelectorContainerProvider TemplateSelectorContainerProvider { get; set; }
		protected virtual CustomUIFiltersTemplateContainer CreateUIFiltersContainer() {
			return new CustomUIFiltersTemplateContainer(Properties);
		}
		/// <summary>
		/// Creates the container on first access once creation is allowed and returns null before
		/// that, so callers must handle null.
		/// </summary>
		protected CustomUIFiltersTemplateContainer UIFiltersContainer {
			get {
				if(uiFiltersContainerCore == null && AllowCreateUIEditorContainer) {
					uiFiltersContainerCore = CreateUIFiltersContainer();
				}
				return uiFiltersContainerCore;
			}
		}
		protected override void OnHandleCreated(EventArgs e) {
			base.OnHandleCreated(e);
			// The handle now exists, so the getter creates the container, and a filters value
			// assigned before that point reaches it here.
			if(EditValue is DevExpress.Utils.Filtering.Internal.ICustomUIFilters)
				UIFiltersContainer.CustomUIFilters = EditValue as DevExpress.Utils.Filtering.Internal.ICustomUIFilters;
		}
		protected override void OnEditValueChanged() {
			base.OnEditValueChanged();
			// A value that isn't a filters object is passed on as null through the as-cast.
			if(AllowCreateUIEditorContainer) 
				UIFiltersContainer.CustomUIFilters = EditValue as DevExpress.Utils.Filtering.Internal.ICustomUIFilters;
		}
		protected bool AllowCreateUIEditorContainer { get { return IsHandleCreated || DpiAwarenessHelper.Default.IsPerMonitor(); } }
		[Browsable(false)]
		public override bool IsEditorActive {
			get {
				if(!Enabled) return false;
				// With no container control, falls back to EditorContainsFocus; otherwise the
				// editor is active if the active control is the editor or any nested child, such
				// as the template.
				System.Windows.Forms.IContainerControl container = GetContainerControl();
				if(container == null) return EditorContainsFocus;
				return container.ActiveControl == this || Contains(container.ActiveControl);
			}
		}
		protected internal override System.Windows.Forms.Control InnerControl { get { return UIFiltersContainer.TemplateContainer; } }
		protected override void OnGotFocus(EventArgs e) {
			base.OnGotFocus(e);
			System.Windows.Forms.Control control = InnerControl;
			// Forwards focus only when it rests on the editor itself and not already inside the
			// inner control.
			if(control != null && ContainsFocus && !control.ContainsFocus) {
				control.Focus();
			}
		}
		internal Size GetTemplateSize() {
			return GetTemplateMinSize();
		}
		protected override bool SizeableIsCaptionVisible {
			get { return false; }
		}
		protected override Size CalcSizeableMinSize() {
			return GetTemplateMinSize();
		}
		protected override Size CalcSizeableMaxSize() {
			return GetTemplateMaxSize();
		}
		/// <summary>
		/// Reading UIFiltersContainer may create the container; the result is Size.Empty when it
		/// can't be created or the inner control doesn't report sizes.
		/// </summary>
		Size GetTemplateMinSize() {
			if(UIFiltersContainer == null || !(InnerControl is IXtraResizableControl))
				return Size.Empty;
			return ((IXtraResizableControl)InnerControl).MinSize;
		}
		Size GetTemplateMaxSize() {
			if(UIFiltersContainer == null || !(InnerControl is IXtraResizableControl))
				return Size.Empty;
			return ((IXtraResizableControl)InnerControl).MaxSize;
		}
		/// <summary>
		/// Notifies listeners of the new size limits first, then relays out so the new min and max
		/// sizes take effect.
		/// </summary>
		internal void SizeableChanged() {
			RaiseSizeableChanged();
			LayoutChanged();
		}
	}
}
