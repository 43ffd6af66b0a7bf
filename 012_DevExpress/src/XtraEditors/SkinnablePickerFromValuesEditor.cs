/*
 * Provides a drop-down property-grid editor that lets the user pick one value from a fixed
 * collection shown in a skinned list box. EditValue first calls CanEditValue, which stores the
 * host's drop-down service in edSvc. It then builds the picker through the abstract factory,
 * parents its look and feel to the designer's, shows it and reads the control's EditValue back
 * after it closes. The control shares that edSvc field to close the drop-down, so it works only
 * after CanEditValue has stored a non-null service.
 */
using System;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.ComponentModel;
using System.Drawing.Design;
using DevExpress.Utils;
using System.Collections;
using DevExpress.LookAndFeel.DesignService;
namespace DevExpress.XtraEditors {
	public abstract class SkinnablePickerFromValuesEditor : UITypeEditor {
		/// <summary>
		/// Written by every CanEditValue call, so it holds the service of the most recent edit; the
		/// picker control reads it to close the drop-down.
		/// </summary>
		internal IWindowsFormsEditorService edSvc;
		protected abstract SkinnablePickerFromValuesControl CreatePickerControl(ITypeDescriptorContext context, object value);
		/// <summary>
		/// With no context or no instance, GetEditStyle falls back to the base style and EditValue
		/// returns the value unchanged.
		/// </summary>
		protected static bool IsContextInvalid(ITypeDescriptorContext context) { return context == null || context.Instance == null;  }
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context) {
			return (IsContextInvalid(context) ?
				base.GetEditStyle(context) : UITypeEditorEditStyle.DropDown);
		}
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) {
			if(!CanEditValue(context, provider)) return value;
			using(SkinnablePickerFromValuesControl control = CreatePickerControl(context, value)) {
				ILookAndFeelService lookAndFeelService = provider.GetService(typeof(ILookAndFeelService)) as ILookAndFeelService;
				if(lookAndFeelService != null) {
					control.LookAndFeel.ParentLookAndFeel = lookAndFeelService.LookAndFeel;
				}
				// DropDownControl does not return until the drop-down is closed, by Enter, Escape
				// or a mouse-up in the list.
				edSvc.DropDownControl(control);
				// Read only after closing, so an Escape that restored the original value returns
				// that value.
				value = control.EditValue;
			}
			return value;
		}
		protected virtual bool CanEditValue(ITypeDescriptorContext context, IServiceProvider provider) {
			if(IsContextInvalid(context) || provider == null) return false;
			edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
			if(edSvc == null) return false;
			return true;
		}
	}
	public class SkinnablePickerFromValuesControl : XtraPanel {
		protected BaseListBoxControl listBox;
		protected object fEditValue, originalValue;
		protected SkinnablePickerFromValuesEditor mainEditor;
		protected ICollection values;
		public object EditValue { get { return fEditValue; } }
		/// <summary>
		/// The height is this count times the list's item height, for example 7 rows of 20 pixels
		/// give 140 pixels.
		/// </summary>
		protected virtual int DefaultVisibleItemsCount { get { return 7; } }
		protected virtual int DefaultVisibleWidth { get { return 0; } }
		public SkinnablePickerFromValuesControl(SkinnablePickerFromValuesEditor editor, object editValue, ICollection values) {
			this.mainEditor = editor;
			this.originalValue = this.fEditValue = editValue;
			this.values = values;
			this.BorderStyle = BorderStyle.None;
			// The virtual InitializeListBox runs from this constructor, so an override runs before
			// any derived constructor body and must not rely on derived fields.
			InitializeListBox();
			this.listBox.ItemAutoHeight = true;
			this.listBox.SelectedItem = this.originalValue;
			this.listBox.Dock = DockStyle.Fill;
			((ListBoxControl)this.listBox).BorderStyle = BorderStyles.NoBorder;
			this.listBox.MouseUp += new MouseEventHandler(lbMouseUp);
			this.listBox.SelectedIndexChanged += new EventHandler(lbSelectedIndexChanged);
			this.Controls.Add(listBox);
			this.InitSize();
		}
		/// <summary>
		/// The sort order is applied only after the base constructor has set the selection and the
		/// size.
		/// </summary>
		public SkinnablePickerFromValuesControl(SkinnablePickerFromValuesEditor editor, object editValue, ICollection values, SortOrder sortOrder) : this(editor, editValue, values) {
			this.listBox.SortOrder = sortOrder;
		}
		void InitSize() {
			BaseListBoxViewInfo vi = (BaseListBoxViewInfo)this.listBox.GetViewInfo();
			this.Size = new System.Drawing.Size(DefaultVisibleWidth, vi.ItemHeight * DefaultVisibleItemsCount);
		}
		protected virtual void InitializeListBox() {
			this.listBox = new ListBoxControl();
			foreach(object item in values) ((ListBoxControl)this.listBox).Items.Add(item);
		}
		protected override void OnGotFocus(EventArgs e) {
			base.OnGotFocus(e);
			// Focus is handed to the list so its keys and clicks drive the selection.
			listBox.Focus();
		}
		/// <summary>
		/// Enter closes with the current selection kept. Escape first restores the value the
		/// control was created with.
		/// </summary>
		protected override bool ProcessDialogKey(Keys keyData) {
			if(keyData == Keys.Enter) {
				mainEditor.edSvc.CloseDropDown();
				return true;
			}
			if(keyData == Keys.Escape) {
				fEditValue = originalValue;
				mainEditor.edSvc.CloseDropDown();
				return true;
			}
			return base.ProcessDialogKey(keyData);
		}
		void lbSelectedIndexChanged(object sender, EventArgs e) {
			this.SetEditValue();
		}
		void lbMouseUp(object sender, MouseEventArgs e) {
			// IndexFromPoint gives -1 off any item; the drop-down still closes, keeping the value
			// already selected.
			int index = this.listBox.IndexFromPoint(e.Location);
			if(index != -1) {
				this.listBox.SelectedItem = this.listBox.GetItem(index);
				this.SetEditValue();
			}
			mainEditor.edSvc.CloseDropDown();
		}
		void SetEditValue() {
			// A ListBoxItem is unwrapped to its Value, and any other item is used as is; with no
			// selection the value becomes null.
			this.fEditValue = this.listBox.SelectedItem is ListBoxItem ? ((ListBoxItem)this.listBox.SelectedItem).Value : this.listBox.SelectedItem;
		}
	}
}
