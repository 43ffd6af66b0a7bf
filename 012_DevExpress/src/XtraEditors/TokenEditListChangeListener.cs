/*
 * Re-raises ListChanged from an edit value that implements IBindingList as a plain ListChanged
 * event with empty arguments. Values that are not binding lists are ignored by both Subscribe and
 * Unsubscribe.
 */
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors {
	[EditorBrowsable(EditorBrowsableState.Never)]
	[Browsable(false)]
	public class TokenEditListChangeListener {
		public void Subscribe(object editValue) {
			// Detaching first means calling Subscribe twice for the same list does not attach the
			// handler twice.
			Unsubscribe(editValue);
			var bindingList = editValue as IBindingList;
			if(bindingList == null) return;
			bindingList.ListChanged += OnListChanged;
		}
		public event EventHandler ListChanged;
		void OnListChanged(object sender, ListChangedEventArgs e) {
			RaiseListChanged();
		}
		public void Unsubscribe(object editValue) {
			var bindingList = editValue as IBindingList;
			if(bindingList == null) return;
			bindingList.ListChanged -= OnListChanged;
		}
		protected virtual void RaiseListChanged() {
			if(ListChanged != null) ListChanged(this, EventArgs.Empty);
		}
	}
}
