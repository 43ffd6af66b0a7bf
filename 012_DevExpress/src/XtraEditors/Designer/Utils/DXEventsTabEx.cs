/*
 * Exposes an events property tab whose event list is narrowed by a filter set through
 * IDXPropertyTabEx, with a lazily created blank 16x16 icon freed on dispose.
 */
#nullable enable
using System;
using System.Windows.Forms.Design;
using System.Reflection;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;

namespace DevExpress.XtraEditors.Designer.Utils {
	public class DXEventsTabEx: EventsTab, IDXPropertyTabEx {
		Bitmap? bmpCore;
		string? filterCore;
		string? IDXPropertyTabEx.Filter { get => filterCore; set => filterCore = value; }
		public DXEventsTabEx(IServiceProvider provider): base(provider) { }
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object component, Attribute[] attributes) {
			var gridItem = context as GridItem;
			var properties = base.GetProperties(context, component, attributes);
			// The grid item is null when context is not a GridItem.
			return PropertiesDescriptorSearchHelper.GetProperties(gridItem, component, filterCore, properties);
		}
		public override Bitmap Bitmap {
			get {
				if(bmpCore == null) {
					// A failed creation leaves bmpCore null, so the next read tries again.
					try {
						bmpCore = new Bitmap(16, 16);
					}
					catch(Exception) {
					}
				}
				return bmpCore!;
			}
		}
		public override void Dispose() {
			base.Dispose();
			if(bmpCore != null) {
				bmpCore.Dispose();
			}
			// Clearing lets a later Bitmap read build a fresh bitmap rather than return the
			// disposed one.
			bmpCore = null;
		}
	}
}
