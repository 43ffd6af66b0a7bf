/*
 * Menu item that carries a repository editor, an edit value and an optional size. The EditValue
 * setter raises EditValueChanged through the Events list, keyed by a static object, and only when
 * the value changes by reference. Width and Height stay -1 unless a constructor or setter supplies
 * them.
 */
using System;
using System.Drawing;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.Utils.Menu {
	public class DXEditMenuItem : DXMenuItem {
		/// <summary>
		/// One key object is shared by all instances; it only identifies this event in each item's
		/// Events list.
		/// </summary>
		static readonly object editValueChanged = new object();
		object editValue;
		RepositoryItem edit;
		/// <summary>
		/// Both sizes stay -1 unless the seven-argument constructor or the setters assign them.
		/// </summary>
		int width = -1;
		int height = -1;
		public DXEditMenuItem() {
		}
		public DXEditMenuItem(string caption) : base(caption) {
		}
		public DXEditMenuItem(string caption, RepositoryItem edit) : this(caption) {
			this.edit = edit;
		}
		public DXEditMenuItem(string caption, RepositoryItem edit, Image image)
			: base(caption, null, image) {
			this.edit = edit;
		}
		public DXEditMenuItem(string caption, RepositoryItem edit, Image image, Image disabled)
			: base(caption, null, image, disabled) {
			this.edit = edit;
		}
		public DXEditMenuItem(string caption, RepositoryItem edit, EventHandler editValueChanged, Image image, Image disabled) 
			: base(caption, null, image, disabled) {
			this.edit = edit;
			EditValueChanged += editValueChanged;
		}
		public DXEditMenuItem(string caption, RepositoryItem edit, EventHandler editValueChanged, Image image, Image disabled, int width, int height)
			: base(caption, null, image, disabled) {
			this.edit = edit;
			this.width = width;
			this.height = height;
			EditValueChanged += editValueChanged;
		}
		public event EventHandler EditValueChanged {
			add { Events.AddHandler(editValueChanged, value); }
			remove { Events.RemoveHandler(editValueChanged, value); }
		}
		void RaiseEditValueChanged() {
			EventHandler handler = Events[editValueChanged] as EventHandler;
			if(handler != null) handler(this, EventArgs.Empty);
		}
		public object EditValue {
			get { return editValue; }
			set {
				// This is object reference equality: the same instance or null to null is skipped,
				// but two separately boxed equal values, such as two boxed 5s, still raise the
				// event.
				if(EditValue == value)
					return;
				editValue = value;
				OnEditValueChanged();
			}
		}
		/// <summary>
		/// Overrides must call the base method, or handlers of EditValueChanged are not raised.
		/// </summary>
		protected virtual void OnEditValueChanged() {
			RaiseEditValueChanged();
		}
		public RepositoryItem Edit {
			get { return edit; }
			set { edit = value; }
		}
		public int Width {
			get { return this.width; }
			set { this.width = value; }
		}
		public int Height {
			get { return this.height; }
			set { this.height = value; }
		}
	}
}
