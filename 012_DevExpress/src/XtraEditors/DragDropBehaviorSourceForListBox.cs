/*
 * Adds drag-and-drop between list box controls. A left-button press on an already selected item
 * starts a drag that carries the selected items and a rendered preview image. The behavior
 * attached to the receiving list box decides on each drag-over whether a drop is allowed and where
 * the insert indicator goes, then moves or copies the items on drop. Each drag event loads the
 * dragged items through InitData and clears them through ReleaseData. Nested helpers wrap the
 * source and target stores, a DataView, DataTable or IList, so bound and unbound lists are edited
 * the same way.
 */
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.Utils.DragDrop;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
namespace DevExpress.XtraEditors {
	public class DragDropBehaviorSourceForListBox : DragDropBehaviorSourceBase<BaseListBoxControl> {
		/// <summary>
		/// Holds either a DataView, with a DataTable used through its DefaultView, or an IList. Any
		/// other source leaves both null, so Count is 0 and every operation does nothing.
		/// </summary>
		class DataSourceCore {
			protected DataView dataView;
			protected IList list;
			public DataSourceCore(object source) {
				InitSource(source);
			}
			public int Count {
				get {
					if(dataView != null)
						return dataView.Count;
					if(list != null)
						return list.Count;
					return 0;
				}
			}
			void InitSource(object source) {
				if(source is DataView) {
					dataView = (DataView)source;
					return;
				}
				if(source is DataTable) {
					dataView = ((DataTable)source).DefaultView;
					return;
				}
				if(source is IList) {
					list = (IList)source;
				}
			}
			/// <summary>
			/// Accepts a DataRowView or a DataRow; anything else yields null.
			/// </summary>
			protected DataRow GetDataRow(object data) {
				if(data is DataRowView)
					return ((DataRowView)data).Row;
				return data as DataRow;
			}
		}
		class DataSource : DataSourceCore {
			public DataSource(object source) : base(source) { }
			/// <summary>
			/// A view source refuses deletion on copy. A list source's answer depends only on
			/// whether the list is writable.
			/// </summary>
			public bool AllowDelete(bool isCopy) {
				if(dataView != null)
					return !isCopy && dataView.AllowDelete;
				return list != null && !list.IsReadOnly;
			}
			/// <summary>
			/// The index is a position in the underlying table's Rows, not in the view's sort
			/// order.
			/// </summary>
			public void RemoveAt(int index) {
				if(dataView != null)
					dataView.Table.Rows.RemoveAt(index);
				if(list != null)
					list.RemoveAt(index);
			}
			public void Delete(object data) {
				if(dataView != null)
					dataView.Table.Rows.Remove(GetDataRow(data));
				if(list != null)
					list.Remove(data);
			}
		}
		class DataTarget : DataSourceCore {
			public DataTarget(object source) : base(source) { }
			/// <summary>
			/// For a generic list, the item's runtime type must equal the first generic argument
			/// exactly, so an instance of a derived type fails. Non-generic lists accept any item.
			/// </summary>
			bool CheckGenericType(object data) {
				Type type = list.GetType();
				Type[] generic = type.GetGenericArguments();
				if(generic == null || generic.Length == 0)
					return true;
				return generic[0] == data.GetType();
			}
			/// <summary>
			/// Returns -1000 when there is no usable row or store; DropItems tests for the same
			/// value. For tables the index is into Rows, matching RemoveAt.
			/// </summary>
			public int IndexOf(object data) {
				if(dataView != null) {
					DataRow dataRow = GetDataRow(data);
					if(dataRow == null)
						return -1000;
					return dataView.Table.Rows.IndexOf(dataRow);
				}
				if(list != null)
					return list.IndexOf(data);
				return -1000;
			}
			/// <summary>
			/// Table targets accept copies, but list targets refuse a copy outright.
			/// </summary>
			public bool AllowInsert(object data, bool isCopy) {
				if(dataView != null) {
					DataRow dataRow = GetDataRow(data);
					if(dataRow == null) return false;
					if(!dataView.AllowNew) return false;
					if(dataRow.Table == dataView.Table) return true;
					// A row from another table is accepted only when each column lines up by
					// position, type and name. A target with fewer columns than the source is
					// refused.
					if(dataRow.Table.Columns.Count > dataView.Table.Columns.Count) return false;
					for(int i = 0; i < dataRow.Table.Columns.Count; i++) {
						DataColumn column = dataRow.Table.Columns[i];
						DataColumn dvColumn = dataView.Table.Columns[i];
						if(column.DataType != dvColumn.DataType || column.ColumnName != dvColumn.ColumnName)
							return false;
					}
					return true;
				}
				if((list == null || list.IsReadOnly) || isCopy)
					return false;
				return CheckGenericType(data);
			}
			/// <summary>
			/// Always inserts a new row built from the dragged row's values, because a DataRow
			/// belongs to a single table. For a foreign table, values are copied by column
			/// position, which AllowInsert has checked.
			/// </summary>
			void InsertTable(int index, object data) {
				DataRow row = GetDataRow(data);
				DataRow newRow = dataView.Table.NewRow();
				if(dataView.Table == row.Table)
					newRow.ItemArray = row.ItemArray;
				else {
					for(int i = 0; i < row.Table.Columns.Count; i++) {
						DataColumn rowColumn = row.Table.Columns[i];
						DataColumn newRowColumn = newRow.Table.Columns[i];
						newRow[newRowColumn] = row[rowColumn];
					}
				}
				dataView.Table.Rows.InsertAt(newRow, index);
			}
			public bool IsDataView {
				get { return dataView != null; }
			}
			public void Insert(int index, object data) {
				if(dataView != null) {
					InsertTable(index, data);
					return;
				}
				if(list != null)
					list.Insert(index, data);
			}
		}
		/// <summary>
		/// Dragged items for the current event only. InitData sets it and ReleaseData resets it to
		/// null.
		/// </summary>
		List<object> dragObjectsCache;
		public static void Register() {
			DevExpress.Utils.Behaviors.BehaviorManager.Register<BaseListBoxControl, DragDropBehavior, DragDropBehaviorSourceForListBox>(source => new DragDropBehaviorSourceForListBox(source));
		}
		public static void Suppress(Type componentType) {
			DevExpress.Utils.Behaviors.BehaviorManager.Suppress(componentType, typeof(DragDropBehaviorSourceForListBox));
		}
		BaseListBoxControl ListBox { get => Owner; }
		/// <summary>
		/// Reused buffer for drag data that is not already a List&lt;object&gt;.
		/// </summary>
		List<object> defaultCache = new List<object>();
		int selectedIndex = -1;
		/// <summary>
		/// Subscribes to MouseDown and attaches drag support; OnDisposeCore undoes both.
		/// </summary>
		public DragDropBehaviorSourceForListBox(BaseListBoxControl listBox) : base(listBox) {
			listBox.MouseDown += OnMouseDown;
			listBox.AttachDragDropBehavior();
		}
		/// <summary>
		/// At most this many items are drawn in the preview; larger selections add a count legend.
		/// </summary>
		const int itemVisibleCount = 4;
		/// <summary>
		/// Presses with Ctrl or Shift are ignored so they keep changing the selection. A drag
		/// starts only when the pressed item is already selected, and it carries a copy of the
		/// selected items.
		/// </summary>
		protected virtual void OnMouseDown(object sender, MouseEventArgs e) {
			if(!MouseButtonsExtentions.HasLeft(e.Button) || Owner.Handler.IsControlPressed || Owner.Handler.IsShiftPressed) {
				return;
			}
			selectedIndex = ListBox.IndexFromPoint(e.Location);
			if(!Owner.SelectedIndices.Contains(selectedIndex)) {
				return;
			}
			List<object> selectedItems = new List<object>(Owner.SelectedItems);
			DoDragDropEventArgs args = DoDragDropEventArgs.Create(Owner, selectedItems, default(DragDropActions), GetPreviewImage, false);
			DoDragDrop(args);
			Owner.Handler.isDragging = true;
		}
		/// <summary>
		/// Clears the dragging flag and the pressed item so the list box does not keep drawing an
		/// item as pressed.
		/// </summary>
		public override void EndDragDrop(EndDragDropEventArgs e) {
			base.EndDragDrop(e);
			Owner.Handler.isDragging = false;
			ListBox.Handler.ControlState.pressedItemIndex = -1;
		}
		protected override void OnDisposeCore() {
			ListBox.MouseDown -= OnMouseDown;
			ListBox.DetachDragDropBehavior();
			base.OnDisposeCore();
		}
		/// <summary>
		/// Stacks up to four selected items vertically. Each item is laid out at the running
		/// height, and the width is taken from the last item. For example, 6 selected gives
		/// previewCount 4 and a legend, while 3 selected gives previewCount 3 and no legend.
		/// Returns null when nothing is selected or the size comes out as zero.
		/// </summary>
		protected virtual Image GetPreviewImage() {
			IList<BaseListBoxViewInfo.ItemInfo> infos = new List<BaseListBoxViewInfo.ItemInfo>();
			IEnumerable<int> indices = Owner.SelectedIndices;
			int selectedCount = indices.Count();
			if(selectedCount == 0)
				return null;
			int previewCount = Math.Min(itemVisibleCount, selectedCount);
			bool showLegend = itemVisibleCount == previewCount && selectedCount > itemVisibleCount;
			IEnumerator<int> iterator = indices.GetEnumerator();
			Size imageSize = Size.Empty;
			while(previewCount > infos.Count && iterator.MoveNext()) {
				BaseListBoxViewInfo.ItemInfo info = ListBox.ViewInfo.CalcDragItemInfo(iterator.Current, imageSize.Height);
				infos.Add(info);
				imageSize.Height += info.Bounds.Height;
				imageSize.Width = info.Bounds.Width;
			}
			if(imageSize.Height == 0 || imageSize.Width == 0)
				return null;
			using(DevExpress.Utils.DragDrop.Internal.DragPreviewRenderContext context = new DevExpress.Utils.DragDrop.Internal.DragPreviewRenderContext()) {
				// Graphics are acquired only to measure the legend and are released right after.
				ListBox.ViewInfo.GInfo.AddGraphics(null, ListBox.ScaleDPI);
				Size legendMinSize = showLegend ? context.CalcLegendMinSize(ListBox.ViewInfo.GInfo.Cache, selectedCount) : Size.Empty;
				ListBox.ViewInfo.GInfo.ReleaseGraphics();
				Rectangle imageBounds = CalcDragImageBounds(legendMinSize, imageSize);
				if(imageBounds.Height == 0 || imageBounds.Width == 0)
					return null;
				GraphicsCache cache = context.Allocate(imageBounds.Size);
				cache.ClipInfo.MaximumBounds = imageBounds;
				Color backColor = ListBox.ViewInfo.PaintAppearance.GetBackColor();
				context.Clear(backColor);
				DrawItems(cache, infos);
				int legendTopOffset = 0;
				if(showLegend) {
					// The legend sits at the right edge, or at the left in right-to-left layout.
					int left = ListBox.IsRightToLeft ? 0 : imageBounds.Right - legendMinSize.Width;
					Rectangle legendRect = new Rectangle(left, 0, legendMinSize.Width, legendMinSize.Height);
					context.DrawLegend(legendRect, backColor, selectedCount);
					// Rendering is offset by the height of the last drawn item when a legend is
					// present.
					legendTopOffset = infos[infos.Count - 1].Bounds.Height;
				}
				return context.Render(legendTopOffset);
			}
		}
		/// <summary>
		/// The width leaves 30 pixels beyond the legend. For example, a 40x20 legend with 150x60
		/// items gives width max(70,150)=150 and height 60.
		/// </summary>
		Rectangle CalcDragImageBounds(Size legendSize, Size imageSize) {
			int width = Math.Max(legendSize.Width + 30,
				imageSize.Width);
			return new Rectangle(0, 0, width, Math.Max(legendSize.Height, imageSize.Height));
		}
		/// <summary>
		/// Borrows the view info's shared ListBoxItemInfoArgs and points it at the preview cache.
		/// Cache and PaintAppearance are cleared afterwards so normal painting does not reuse them.
		/// </summary>
		protected virtual void DrawItems(GraphicsCache cache, IEnumerable<BaseListBoxViewInfo.ItemInfo> infos) {
			BaseListBoxViewInfo viewInfo = Owner.ViewInfo;
			viewInfo.ListBoxItemInfoArgs.Cache = cache;
			cache.Graphics.Clear(viewInfo.PaintAppearance.GetBackColor());
			foreach(BaseListBoxViewInfo.ItemInfo info in infos) {
				viewInfo.ListBoxItemInfoArgs.AssignFromItemInfo(info);
				viewInfo.ListBoxItemPainter.DrawObject(viewInfo.ListBoxItemInfoArgs);
			}
			viewInfo.ListBoxItemInfoArgs.Cache = null;
			viewInfo.ListBoxItemInfoArgs.PaintAppearance = null;
		}
		protected override bool AllowSystemDrop { get => Owner.AllowDrop; }
		protected override IntPtr Handle { get => Owner.Handle; }
		protected override bool IsHandleCreated { get => Owner.IsHandleCreated; }
		/// <summary>
		/// Ignores drops from sources that are not list boxes and drops that DragOver marked None.
		/// A drop in the lower half of item 2 is After, so destIndex becomes 3. A drop on the empty
		/// area under the items resolves to the last index, and After turns it into an append.
		/// </summary>
		public override void DragDrop(DragDropEventArgs e) {
			if(!(e.Source is BaseListBoxControl))
				return;
			if(e.Action == DragDropActions.None || e.InsertType == InsertType.None) return;
			InitData(e);
			Point hitPoint = ListBox.PointToClient(e.Location);
			var item = GetItemInfoByPoint(hitPoint);
			int destIndex = CalcDropIndex(item);
			if(e.InsertType == InsertType.After)
				destIndex++;
			DropItems(destIndex, e);
			ReleaseData();
		}
		/// <summary>
		/// With no item under the pointer, the last index is used; an empty list gives 0.
		/// </summary>
		int CalcDropIndex(BaseListBoxViewInfo.ItemInfo hitInfo) {
			if(hitInfo != null) return hitInfo.Index;
			if(ListBox.ItemCount > 0) return ListBox.ItemCount - 1;
			return 0;
		}
		protected BaseListBoxViewInfo.ItemInfo GetItemInfoByPoint(Point hitPoint) {
			var result = ListBox.ViewInfo.GetItemInfoByPoint(hitPoint);
			return result;
		}
		/// <summary>
		/// Into inserts before the hit item and After inserts after it. For bounds with top 20 and
		/// bottom 40, Y=32 gives 12&gt;8, so After; Y=30 gives 10&gt;10 false, so Into.
		/// </summary>
		InsertType CalcInsertType(BaseListBoxViewInfo.ItemInfo hitInfo, Point location) {
			if(!ListBox.ViewInfo.ClientRect.Contains(location)) return InsertType.None;
			if(hitInfo == null) {
				if(ListBox.ItemCount <= 0) return InsertType.Into;
				return InsertType.After;
			}
			if((location.Y - hitInfo.Bounds.Top) > (hitInfo.Bounds.Bottom - location.Y))
				return InsertType.After;
			return InsertType.Into;
		}
		/// <summary>
		/// Only the first dragged item is checked against the target. Each list is wrapped over its
		/// DataSource when bound, otherwise over ItemsCore.
		/// </summary>
		protected virtual void DropItems(int destIndex, DragDropEventArgs e) {
			BaseListBoxControl sourceListBox = e.Source as BaseListBoxControl;
			if(dragObjectsCache.Count == 0) return;
			bool isCopyAction = (e.Action == DragDropActions.Copy);
			DataSource sourceDS = new DataSource(sourceListBox.IsBoundMode ? sourceListBox.DataSource : sourceListBox.ItemsCore);
			DataTarget targetDS = new DataTarget(ListBox.IsBoundMode ? ListBox.DataSource : ListBox.ItemsCore);
			if(destIndex == -1000 || !targetDS.AllowInsert(dragObjectsCache[0], isCopyAction)) return;
			bool sourceAllowDelete = sourceDS.AllowDelete(isCopyAction);
			// Both lists suspend updates, and EndUpdate runs in the reverse order.
			ListBox.BeginUpdate();
			sourceListBox.BeginUpdate();
			sourceListBox.UnSelectAll();
			if(sourceListBox == ListBox) {
				if(targetDS.IsDataView) {
					// Inserts a copy first, then removes the original by table index. For example,
					// moving row 5 to index 2 shifts the original to 6, which is then removed.
					// Moving row 1 to index 4 removes row 1, so destIndex drops to 3 and earlier
					// items land above the one just placed.
					for(int i = dragObjectsCache.Count - 1; i >= 0; i--) {
						int sourceIndex = targetDS.IndexOf(dragObjectsCache[i]);
						targetDS.Insert(destIndex, dragObjectsCache[i]);
						if(sourceAllowDelete) {
							if(destIndex < sourceIndex) sourceIndex++;
							sourceDS.RemoveAt(sourceIndex);
							if(sourceIndex < destIndex) destIndex--;
						}
					}
				}
				else
					for(int i = dragObjectsCache.Count - 1; i >= 0; i--) {
						int sourceIndex = targetDS.IndexOf(dragObjectsCache[i]);
						if(sourceIndex < destIndex) destIndex--;
						if(sourceAllowDelete) sourceDS.Delete(dragObjectsCache[i]);
						targetDS.Insert(destIndex, dragObjectsCache[i]);
					}
			}
			else {
				// Items from another list are inserted last to first at the same index, and
				// deletion from the source does not shift positions in the target.
				for(int i = dragObjectsCache.Count - 1; i >= 0; i--) {
					targetDS.Insert(destIndex, dragObjectsCache[i]);
					if(sourceAllowDelete) sourceDS.Delete(dragObjectsCache[i]);
				}
			}
			// destIndex now points at the first dropped item, which becomes the only selection.
			ListBox.UnSelectAll();
			ListBox.SetSelected(destIndex, true);
			sourceListBox.EndUpdate();
			ListBox.EndUpdate();
		}
		public override void DragEnter(DragEnterEventArgs e) {
		}
		public override void DragLeave(DragLeaveEventArgs e) {
			e.Cursor = Cursors.No;
		}
		/// <summary>
		/// Recomputes insert type, action and indicator on every move, and scrolls when the pointer
		/// is over the first or last visible item.
		/// </summary>
		public override void DragOver(DragOverEventArgs e) {
			InitData(e);
			Point hitPoint = ListBox.PointToClient(e.Location);
			var item = GetItemInfoByPoint(hitPoint);
			UpdateScroll(item);
			e.InsertType = CalcInsertType(item, hitPoint);
			e.Action = CalcAction(item, e.InsertType, e.KeyState, e.Source);
			Rectangle bounds = CalcInsertBounds(item, e.InsertType);
			e.InsertIndicatorLocation = bounds.Location;
			e.InsertIndicatorSize = bounds.Size;
			e.Cursor = e.Action == DragDropActions.None ? Cursors.No : Cursors.Default;
			ReleaseData();
		}
		/// <summary>
		/// A List&lt;object&gt;, such as the one built in OnMouseDown, is used directly, while
		/// other enumerables are copied into defaultCache. Data that is not an enumerable of
		/// objects leaves the cache as it was.
		/// </summary>
		void InitData(DXDragEventArgs e) {
			IEnumerable<object> items = e.Data as IEnumerable<object>;
			if(items == null) return;
			if(items is List<object>) {
				dragObjectsCache = items as List<object>;
			}
			else {
				dragObjectsCache = defaultCache;
				dragObjectsCache.AddRange(items);
			}
		}
		/// <summary>
		/// Must follow every InitData; otherwise copies pile up in defaultCache across events.
		/// </summary>
		void ReleaseData() {
			defaultCache.Clear();
			dragObjectsCache = null;
		}
		/// <summary>
		/// Marks the top quarter of the hit item for Into and the bottom quarter for After. Bounds
		/// with Y=20 and height 20 give Y=35 and height 5 for After. With no item hit, the area
		/// runs from the last item's bottom to the content bottom, or covers the whole content for
		/// an empty list. The result is in screen coordinates.
		/// </summary>
		Rectangle CalcInsertBounds(BaseListBoxViewInfo.ItemInfo info, InsertType type) {
			if(type == InsertType.None) return Rectangle.Empty;
			Rectangle r = new Rectangle();
			if(info == null) {
				r = ListBox.ViewInfo.ContentRect;
				if(ListBox.ItemCount > 0) {
					BaseListBoxViewInfo.ItemInfo lastInfo = ListBox.ViewInfo.GetItemByIndex(ListBox.ItemCount - 1);
					if(lastInfo == null) return r;
					r.Height = ListBox.ViewInfo.ContentRect.Bottom - lastInfo.Bounds.Bottom;
					r.Y = lastInfo.Bounds.Bottom;
				}
			}
			else {
				r = info.Bounds;
				if(type == InsertType.After) r.Y = r.Bottom - r.Height / 4;
				r.Height = r.Height / 4;
			}
			r.Location = ListBox.PointToScreen(r.Location);
			return r;
		}
		/// <summary>
		/// Scrolls one row while the pointer rests on the top or the last visible item, but only
		/// when a vertical scroll bar is needed.
		/// </summary>
		void UpdateScroll(BaseListBoxViewInfo.ItemInfo info) {
			if(!ListBox.ViewInfo.IsNeededVScroll) return;
			if(info == null || ListBox.ViewInfo.VisibleItemsInternal.Count == 0) return;
			if(ListBox.TopIndex == info.Index) {
				ListBox.TopIndex -= 1;
				return;
			}
			if(ListBox.ViewInfo.VisibleItemsInternal.Last() == info) ListBox.TopIndex += 1;
		}
		/// <summary>
		/// Drags from another list, copies and drops on empty space are always allowed. A move
		/// within the same list is refused when the target item or its neighbour on the insert side
		/// is being dragged, since the order would not change. For example, dragging item 3 and
		/// pointing at the lower half of item 2 is refused.
		/// </summary>
		bool CanDropItems(BaseListBoxViewInfo.ItemInfo info, InsertType insertType, bool isOuterDrag, bool isCopy) {
			if(insertType == InsertType.None) return false;
			if(isOuterDrag || isCopy || info == null) return true;
			if(dragObjectsCache.Count == 0 || dragObjectsCache.Contains(info.Item)) return false;
			int nextIndex = insertType == InsertType.After ? info.Index + 1 : info.Index - 1;
			object nextItem = ListBox.GetItem(nextIndex);
			return !dragObjectsCache.Contains(nextItem);
		}
		/// <summary>
		/// Only list boxes of exactly the same runtime type are accepted as sources. Holding Ctrl
		/// copies; otherwise the items move.
		/// </summary>
		protected virtual DragDropActions CalcAction(BaseListBoxViewInfo.ItemInfo info, InsertType insertType, DragDropKeyState state, object source) {
			if(ListBox.GetType() != source.GetType()) return DragDropActions.None;
			bool isCopy = (state & DragDropKeyState.ControlKeyState) != 0;
			bool isOuterDrag = source != ListBox;
			if(!CanDropItems(info, insertType, isOuterDrag, isCopy)) return DragDropActions.None;
			if(!isCopy) return DragDropActions.Move;
			return DragDropActions.Copy;
		}
	}
}
