/*
 * Event arguments for customizing combo box items. One carries an item's index, data item and HTML
 * root element; the other lets a handler supply an HTML template for an item.
 */
using System;
using DevExpress.Utils.Html;

namespace DevExpress.XtraEditors.Repository {
    public class CustomizeComboBoxItemEventArgs : EventArgs {
		public DxHtmlRootElement HtmlElement { get; }
		public int Index { get; }
		public object DataItem { get; }

		public CustomizeComboBoxItemEventArgs(int index, DxHtmlRootElement rootElement, object dataItem) {
			Index = index;
			DataItem = dataItem;
			HtmlElement = rootElement;
		}
    }

	public class CustomComboBoxItemTemplateEventArgs : EventArgs {
		/// <summary>
		/// Only the template is settable, so a handler can assign it. Index and data item are fixed
		/// at construction.
		/// </summary>
		public HtmlTemplate HtmlTemplate { get; set; }
		public int Index { get; }
		public object DataItem { get; }

		public CustomComboBoxItemTemplateEventArgs(int index, object item) {
			Index = index;
			DataItem = item;
		}
	}
}
