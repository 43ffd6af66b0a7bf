using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Data.Helpers;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Filtering {
	/// <summary>
	/// Provides data for queries of the values displayed in an Excel UI filter.
	/// </summary>
	/// <see cref="DataItemsExtension.WithDataItems(QueryLookupDataEventArgs, Action{DataItemsExtension.DataItems})"/>
	/// <see cref="DataItemsExtension.WithDataItems(QueryRangeDataEventArgs, Action{DataItemsExtension.DataItems})"/>
	/// <see cref="DataItemsExtension.WithDataItems(QueryEnumChoiceDataEventArgs, Action{DataItemsExtension.DataItems})"/>
	/// <see cref="DataItemsExtension.WithDataItems(QueryBooleanChoiceDataEventArgs, Action{DataItemsExtension.DataItems})"/>
	public abstract class ExcelFilteringDataEventArgs : EventArgs, IExcelFilterDataItemLookup, IExcelFilterDataImagesLookup, IExcelFilterEnumDataItemsLookup, IEnumerable<ExcelFilterDataItem> {
		/// <summary>
		/// The singleton instance of the <see cref="ExcelFilteringDataEventArgs"/> class,
		/// which denotes a not loaded data.
		/// </summary>
		public static readonly ExcelFilteringDataEventArgs NotLoaded = NotLoadedExcelFilteringDataEventArgs.Instance;
		/// <summary>
		/// Placeholder args whose only value is the not-loaded marker. IsImmutable is sealed to
		/// true, so every mutating call on this instance returns null or false.
		/// </summary>
		sealed class NotLoadedExcelFilteringDataEventArgs : ExcelFilteringDataEventArgs {
			NotLoadedExcelFilteringDataEventArgs() : base(new object[] { NotLoadedObject.Instance }) { }
			protected override sealed bool IsImmutable() { return true; }
			public static readonly ExcelFilteringDataEventArgs Instance = new NotLoadedExcelFilteringDataEventArgs();
		}

		readonly object[] values;
		readonly string[] displayTexts;
		readonly bool isInitialized;
		List<ExcelFilterDataItem> dataItemsCore;
		List<ExcelFilterItem> filterItemsCore;
		IDictionary<object, ExcelFilterDataItem> lookup;
		IDictionary<int, int> visibleIndices;
		bool htmlDrawAware;
		bool indicesLookupInvalid;
		internal bool ForceHtmlDraw;
		object imagesCore;
		internal Hashtable imageIndices;

		/// <summary>
		/// Initializes a new instance of the <see cref="ExcelFilteringDataEventArgs"/> class with the specified arrays of values and display texts.
		/// </summary>
		/// <param name="values">An <see cref="Array"/> of <see cref="Object"/> values.</param>
		/// <param name="displayTexts">An <see cref="Array"/> of <see cref="String"/> display texts.</param>
		protected ExcelFilteringDataEventArgs(object[] values, string[] displayTexts) {
			// A null values array marks the args as uninitialized. The base IsImmutable then
			// reports true, and both arrays fall back to empty so later reads need no null checks.
			isInitialized = values != null;
			this.values = values ?? EmptyArray<object>.Instance;
			this.displayTexts = displayTexts ?? EmptyArray<string>.Instance;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="ExcelFilteringDataEventArgs"/> class with the specified array of values.
		/// </summary>
		/// <param name="values">An <see cref="Array"/> of <see cref="Object"/> values.</param>
		protected ExcelFilteringDataEventArgs(object[] values) {
			isInitialized = values != null;
			this.values = values ?? EmptyArray<object>.Instance;
			// Each display text defaults to the value's ToString, and null values get an empty
			// string. For example, values { 5, null } give texts { "5", "" }.
			displayTexts = values != null ? new string[values.Length] : EmptyArray<string>.Instance;
			for (int i = 0 ; i < this.values.Length ; i++)
				displayTexts[i] = values[i] != null ? values[i].ToString() : string.Empty;
		}

		/// <summary>
		/// Indicates whether it's possible to change this instance.
		/// </summary>
		/// <returns><see langword="true"/> if it's not possible to change this instance; <see langword="false"/> otherwise.</returns>
		protected virtual bool IsImmutable() { return !isInitialized; }

		/// <summary>
		/// Gets whether you filter the according column by display text.
		/// </summary>
		protected virtual bool IsFilterByDisplayText { get { return false; } }

		/// <summary>
		/// Adds new data item to the <see cref="DataItems"/> list with the specified value and display text.
		/// </summary>
		/// <param name="value">The new unique data item value.</param>
		/// <param name="text">The text to display.</param>
		/// <param name="htmlText">Specifies whether a text is Html-formatted.</param>
		/// <returns>The instance of the <see cref="ExcelFilterDataItem"/> class, which represents the added data item.</returns>
		public ExcelFilterDataItem AddData(object value, string text, bool htmlText = false) {
			// Items added here keep their own value and text and are not backed by the Values
			// array. RemoveData and ChangeText only search Values, so they never find these items.
			if (IsImmutable()) return null;
			// For HTML text the plain text is left empty, and drawing uses HtmlText through
			// GetDrawText. HTML-aware enum visibility is switched on only by non-empty HTML.
			ExcelFilterDataItem dataItem = new ExcelFilterDataItem(value, htmlText ? string.Empty : text);
			if (htmlText) {
				dataItem.HtmlText = text;
				htmlDrawAware |= !string.IsNullOrEmpty(text);
			}
			// Reading DataItems here builds the list from Values first if it does not exist yet.
			// That build also creates the lookup, so the check below then finds it.
			DataItems.Add(dataItem);
			if (lookup != null)
				AddLookupDataItem(value, dataItem);
			return dataItem;
		}

		/// <summary>
		/// Removes the specified data item from the <see cref="DataItems"/> list.
		/// </summary>
		/// <param name="value">The data item value to remove.</param>
		/// <returns><see langword="true"/> if <see cref="Values"/> contains a data item with the specified value; <see langword="false"/> otherwise.</returns>
		public bool RemoveData(object value) {
			if (IsImmutable()) return false;
			// The search uses the original Values array with Equals, so only a source value can be
			// removed. The position found is the same as the item's internal index.
			int index = Array.IndexOf(values, value);
			if (index != -1) {
				RemoveDataItem(index);
				if (lookup != null)
					RemoveLookupDataItem(value, index);
			}
			return index != -1;
		}

		void RemoveDataItem(int index) {
			for (int i = DataItems.Count - 1 ; i >= 0 ; i--)
				if (index == DataItems[i].index) {
					// When filtering by display text, lookup keys are list positions. Removing an
					// item shifts those positions, so the indexer must rebuild the lookup before
					// its next use.
					indicesLookupInvalid = IsFilterByDisplayText;
					DataItems.RemoveAt(i);
					return;
				}
		}

		/// <summary>
		/// Changes the display text of the specified data item.
		/// </summary>
		/// <param name="value">The value of the data item to change the display text of.</param>
		/// <param name="text">The new text to display.</param>
		/// <returns><see langword="true"/> if <see cref="Values"/> contains a data item with the specified value; <see langword="false"/> otherwise.</returns>
		public bool ChangeText(object value, string text) {
			if (IsImmutable()) return false;
			int index = Array.IndexOf(values, value);
			if (index != -1)
				displayTexts[index] = text;
			return index != -1;
		}

		/// <summary>
		/// Clears all data items from the <see cref="DataItems"/> list.
		/// </summary>
		/// <returns><see langword="true"/> if data items were successfully cleared; <see langword="false"/> otherwise.</returns>
		public bool ClearData() {
			if (IsImmutable()) return false;
			// Before the list exists, clearing just starts an empty list and lookup without
			// building items from Values. The lookup must exist here so AddData can register later
			// items in it.
			if (dataItemsCore == null) {
				dataItemsCore = new List<ExcelFilterDataItem>();
				lookup = new Dictionary<object, ExcelFilterDataItem>();
				return true;
			}
			DataItems.Clear();
			if (lookup != null)
				lookup.Clear();
			return true;
		}

		/// <summary>
		/// Adds a new filter item to the <see cref="FilterItems"/> list with the specified text and criteria string.
		/// </summary>
		/// <param name="text">The filter item text.</param>
		/// <param name="criteriaString">The filter item criteria string.</param>
		/// <param name="htmlText">Specifies whether a text is Html-formatted.</param>
		/// <returns>The instance of the <see cref="ExcelFilterItem"/> class, which represents the added filter item.</returns>
		public ExcelFilterItem AddFilter(string text, string criteriaString, bool htmlText = false) {
			if (IsImmutable()) return null;
			ExcelFilterItem filterItem = new ExcelFilterItem(htmlText ? string.Empty : text, criteriaString);
			if (htmlText)
				filterItem.HtmlText = text;
			FilterItems.Add(filterItem);
			return filterItem;
		}

		/// <summary>
		/// Adds a new filter item to the <see cref="FilterItems"/> list with the specified text and criteria.
		/// </summary>
		/// <param name="text">The filter item text.</param>
		/// <param name="criteria">A <see cref="CriteriaOperator"/> object, which represents the filter item criteria.</param>
		/// <param name="htmlText">Specifies whether a text is Html-formatted.</param>
		/// <returns>The instance of the <see cref="ExcelFilterItem"/> class, which represents the added filter item.</returns>
		public ExcelFilterItem AddFilter(string text, CriteriaOperator criteria, bool htmlText = false) {
			if (IsImmutable()) return null;
			ExcelFilterItem filterItem = new ExcelFilterItem(htmlText ? string.Empty : text, criteria);
			if (htmlText)
				filterItem.HtmlText = text;
			FilterItems.Add(filterItem);
			return filterItem;
		}

		/// <summary>
		/// Gets whether this <see cref="ExcelFilteringDataEventArgs"/> object has been constructed with the specified data.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public bool IsInitialized { get { return isInitialized; } }

		/// <summary>
		/// Gets whether this object contains a single data value, which represents that data are not loaded yet.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public bool IsNotLoaded {
			// Not loaded means exactly one value, and that value is the not-loaded marker. Any
			// other count, including zero, counts as loaded.
			get { return values.Length == 1 && BaseEdit.IsNotLoadedValue(values[0]); }
		}

		/// <summary>
		/// Gets the list of values to be displayed in according Excel UI filter.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public object[] Values { get { return values; } }

		/// <summary>
		/// Gets the list of display texts to be displayed in according Excel UI filter.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public string[] DisplayTexts { get { return displayTexts; } }

		/// <summary>
		/// Gets a list of data items of the according Excel UI filter.
		/// </summary>
		public List<ExcelFilterDataItem> DataItems {
			get {
				// The list is built lazily from Values, and the enumeration also fills the lookup
				// as a side effect. The list is only cached on mutable instances.
				if (dataItemsCore == null) {
					List<ExcelFilterDataItem> items = new List<ExcelFilterDataItem>(values.Length);
					using (IEnumerator<ExcelFilterDataItem> e = GetDataItemsEnumerator())
						while (e.MoveNext())
							items.Add(e.Current);
					if (!IsImmutable())
						dataItemsCore = items;
				}
				return dataItemsCore;
			}
		}

		/// <summary>
		/// True once the data item list has been built or cleared. From then on the list, not the
		/// Values and DisplayTexts arrays, is the source for values, texts and image lookups.
		/// </summary>
		internal bool HasDataItems { get { return isInitialized && dataItemsCore != null; } }

		/// <summary>
		/// Gets a list of filter items to be displayed in static part of the according Excel UI filter.
		/// </summary>
		public List<ExcelFilterItem> FilterItems {
			get {
				if (filterItemsCore == null) {
					// The list is only kept on mutable instances.
					List<ExcelFilterItem> items = new List<ExcelFilterItem>(4);
					if (!IsImmutable())
						filterItemsCore = items;
				}
				return filterItemsCore;
			}
		}

		/// <summary>
		/// Returns the list of filter items to be displayed in static part of the according Excel UI filter.
		/// </summary>
		/// <returns>A sequence of <see cref="ExcelFilterItem"/> values.</returns>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public IEnumerable<ExcelFilterItem> GetFilterItems() {
			if (filterItemsCore == null) return null;
			// Filter items get the current HtmlImages each time they are fetched, so a value set
			// after AddFilter still takes effect.
			foreach (ExcelFilterItem item in FilterItems)
				item.htmlImages = HtmlImages;
			return filterItemsCore;
		}

		/// <summary>
		/// Returns the list of values to be displayed in according Excel UI filter.
		/// </summary>
		/// <returns>An <see cref="Array"/> of <see cref="Object"/> values.</returns>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public object[] GetValues() {
			if (HasDataItems)
				return DataItems.Select(x => x.Value).ToArray();
			return values;
		}

		/// <summary>
		/// Returns the list of display texts to be displayed in according Excel UI filter.
		/// </summary>
		/// <returns>An <see cref="Array"/> of <see cref="String"/> display texts.</returns>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public string[] GetDisplayTexts() {
			if (HasDataItems)
				return DataItems.Select(x => x.Text).ToArray();
			return displayTexts;
		}

		ExcelFilterDataItem IExcelFilterDataItemLookup.this[object value] {
			get {
				// Removals while filtering by display text leave position keys stale. The lookup
				// is rebuilt only when it is next read here, not at each removal.
				if (HasDataItems && indicesLookupInvalid)
					EnsureDataItemIndicesLookup();
				ExcelFilterDataItem dataItem;
				// Dictionary keys cannot be null, so null values are stored and looked up under
				// the shared null placeholder.
				if (lookup != null && lookup.TryGetValue(value ?? BaseRowsKeeper.NullObject, out dataItem))
					return dataItem;
				return null;
			}
		}

		void IExcelFilterEnumDataItemsLookup.Initialize(Type enumType, bool addEnumeratorIntegerValues) {
			// A null enum type turns off visible-index mapping, so the lookups below pass indices
			// through unchanged.
			if (enumType == null) { visibleIndices = null; return; }
			// Maps each enum member's position to its position among the members present in
			// Values. For example, members A,B,C,D with Values holding A and C give {0→0, 2→1}.
			visibleIndices = new Dictionary<int, int>(values.Length);
			Array arr = Enum.GetValues(enumType);
			int visibleIndex = 0;
			for (int i = 0 ; i < arr.Length ; i++) {
				object item = EnumDisplayTextHelper.GetEnumValue(addEnumeratorIntegerValues, arr.GetValue(i), enumType);
				if (Array.IndexOf(values, item) != -1)
					visibleIndices.Add(i, visibleIndex++);
			}
		}

		bool IExcelFilterEnumDataItemsLookup.GetVisible(int index) {
			// Hiding absent enum members only applies when some item carries HTML text. Otherwise
			// every member is visible.
			return !htmlDrawAware || visibleIndices == null || visibleIndices.ContainsKey(index);
		}

		int IExcelFilterEnumDataItemsLookup.GetVisibleIndex(int index) {
			if (htmlDrawAware && visibleIndices != null)
				return visibleIndices[index];
			return index;
		}

		int IExcelFilterEnumDataItemsLookup.GetVisibleItemsCount(int count) {
			if (htmlDrawAware && visibleIndices != null)
				return visibleIndices.Count;
			return count;
		}

		internal void MarkHtmlDrawAware() {
			// Uninitialized or placeholder args never switch into HTML-aware mode.
			if (isInitialized)
				htmlDrawAware = true;
		}

		/// <summary>
		/// Before the list exists, this enumerates fresh items over Values, and doing so rebuilds
		/// the lookup each time.
		/// </summary>
		IEnumerator<ExcelFilterDataItem> IEnumerable<ExcelFilterDataItem>.GetEnumerator() {
			if (HasDataItems)
				return DataItems.GetEnumerator();
			return GetDataItemsEnumerator();
		}

		IEnumerator IEnumerable.GetEnumerator() {
			if (HasDataItems)
				return DataItems.GetEnumerator();
			return GetDataItemsEnumerator();
		}

		IEnumerator<ExcelFilterDataItem> GetDataItemsEnumerator() {
			// The capacity is one more than the value count, leaving room for one added entry.
			lookup = new Dictionary<object, ExcelFilterDataItem>(values.Length + 1);
			for (int i = 0 ; i < values.Length ; i++) {
				ExcelFilterDataItem item = new ExcelFilterDataItem(this, i);
				// This overload uses Add and throws on duplicate keys, so Values must not hold
				// equal values unless filtering by display text, where keys are indices.
				AddLookupDataItem(values[i], i, item);
				yield return item;
			}
		}

		void AddLookupDataItem(object value, ExcelFilterDataItem dataItem) {
			// With display-text filtering the key is the next position, lookup.Count. This matches
			// the item's place at the end of DataItems only while lookup and list stay the same
			// size.
			object key = IsFilterByDisplayText ? lookup.Count : value ?? BaseRowsKeeper.NullObject;
			if (!lookup.ContainsKey(key))
				lookup.Add(key, dataItem);
			else lookup[key] = dataItem;
		}

		void AddLookupDataItem(object value, int index, ExcelFilterDataItem dataItem) {
			lookup.Add(IsFilterByDisplayText ? index : value ?? BaseRowsKeeper.NullObject, dataItem);
		}

		void RemoveLookupDataItem(object value, int index) {
			lookup.Remove(IsFilterByDisplayText ? index : value ?? BaseRowsKeeper.NullObject);
		}

		void EnsureDataItemIndicesLookup() {
			if (lookup == null)
				lookup = new Dictionary<object, ExcelFilterDataItem>(DataItems.Count + 1);
			else lookup.Clear();
			for (int i = 0 ; i < DataItems.Count ; i++)
				lookup.Add(i, DataItems[i]);
			indicesLookupInvalid = false;
		}

		/// <summary>
		/// Gets or sets the images used within Html-formatted content of filter items.
		/// </summary>
		public object HtmlImages { get; set; }

		/// <summary>
		/// Provides an ability to change an associated filter repository item before the Excel UI filter UI is displayed.
		/// </summary>
		/// <param name="item">The associated filter repository item.</param>
		protected virtual void EnsureHtmlDraw(RepositoryItem item) {
			RepositoryItemHypertextLabel hypertextLabel = item as RepositoryItemHypertextLabel;
			// A hypertext label always forces HTML drawing. The other editors below force it only
			// when their own HTML drawing is explicitly off.
			if(hypertextLabel != null) {
				DoForceHtmlDraw(hypertextLabel);
				return;
			}
			RepositoryItemComboBox comboBox = item as RepositoryItemComboBox;
			if(comboBox != null && comboBox.AllowHtmlDraw == DefaultBoolean.False) {
				DoForceHtmlDraw(comboBox);
				return;
			}
			RepositoryItemCheckedComboBoxEdit checkedComboBoxEdit = item as RepositoryItemCheckedComboBoxEdit;
			if(checkedComboBoxEdit != null && checkedComboBoxEdit.AllowHtmlDraw == DefaultBoolean.False) {
				DoForceHtmlDraw(checkedComboBoxEdit);
				return;
			}
			RepositoryItemLookUpEdit lookUpEdit = item as RepositoryItemLookUpEdit;
			if(lookUpEdit != null && lookUpEdit.AllowHtmlDraw == DefaultBoolean.False)
				DoForceHtmlDraw(lookUpEdit, lookUpEdit.HasCustomDrawCellSubscribers);
		}
		void DoForceHtmlDraw(RepositoryItem item, bool? force = null) {
			// Images already set on the args are not replaced by the editor's images.
			if(isInitialized && HtmlImages == null && item.HtmlImages != null)
				HtmlImages = item.HtmlImages;
			ForceHtmlDraw = force ?? true;
		}

		/// <summary>
		/// Gets or sets an <see cref="ImageCollection"/> which supplies images to be drawn within filter items.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public object Images {
			get { return imagesCore; }
			set {
				// The image-index table is created only once, the first time non-null images are
				// set on initialized args. Later assignments keep the existing indices.
				if (imagesCore == value)
					return;
				imagesCore = value;
				if (isInitialized && value != null && imageIndices == null)
					imageIndices = new Hashtable(values.Length);
			}
		}

		/// <summary>
		/// Gets or sets the alignment of an image in relation to the display text of a filter item.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public HorzAlignment ImageAlignment { get; set; }

		bool IExcelFilterDataImagesLookup.HasImages { get { return Images != null; } }

		Size IExcelFilterDataImagesLookup.GetImageSize(out HorzAlignment alignment) {
			alignment = ImageAlignment;
			return ImageCollection.GetImageListSize(Images);
		}

		Image IExcelFilterDataImagesLookup.GetImage(object value, ISvgPaletteProvider palette) {
			ExcelFilterDataItem dataItem;
			int imageIndex;
			// Before the item list exists, indices come from the table keyed by value. After it
			// exists, they come from the per-item ImageIndex.
			if (!HasDataItems && TryGetImageIndex(value, out imageIndex))
				return GetDataImage(palette, imageIndex);
			// The indexer looks null values up under the null placeholder and rebuilds stale
			// display-text keys first.
			if (HasDataItems && (dataItem = ((IExcelFilterDataItemLookup)this)[value]) != null && dataItem.ImageIndex != -1)
				return GetDataImage(palette, dataItem.ImageIndex);
			// Integer-like values and enums fall back to using their numeric value as the image
			// index.
			if (IsEnumValue(value))
				return GetDataImage(palette, GetEnumValueImageIndex(value));
			if (value is string)
				return ImageCollection.GetImageListImage(Images, (string)value);	// It is a key
			return null;
		}

		int IExcelFilterDataImagesLookup.GetImageIndex(object value) {
			ExcelFilterDataItem dataItem;
			int imageIndex;
			if (!HasDataItems && TryGetImageIndex(value, out imageIndex))
				return imageIndex;
			if (HasDataItems && (dataItem = ((IExcelFilterDataItemLookup)this)[value]) != null && dataItem.ImageIndex != -1)
				return dataItem.ImageIndex;
			if (IsEnumValue(value))
				return GetEnumValueImageIndex(value);
			return -1;
		}

		/// <summary>
		/// Provides an ability to assign images for the associated filter repository item before an Excel UI filter UI is displayed.
		/// </summary>
		/// <param name="item">The associated filter repository item.</param>
		protected virtual void InitializeDataImages(RepositoryItem item) {
			if (item is RepositoryItemImageComboBox comboBox) {
				ImageAlignment = comboBox.GlyphAlignment;
				// Assigned to the field directly, bypassing the Images setter. The index table
				// comes from the combo items instead of an empty table.
				imagesCore = comboBox.SmallImages ?? comboBox.LargeImages;
				if (IsFilterByDisplayText) {
					// When filtering by display text, images are matched by text, so the table is
					// keyed by display text rather than value.
					imageIndices = comboBox.Items.GetDisplayTextImageIndices(displayTexts);
					return;
				}
				imageIndices = comboBox.Items.GetValueImageIndices();
			}
		}

		Image GetDataImage(ISvgPaletteProvider palette, int index) {
			return ImageCollection.IsSvgImageExists(Images, index) 
				? ImageCollection.GetImageListImage(Images, index, palette)
				: ImageCollection.GetImageListImage(Images, index);
		}

		bool TryGetImageIndex(object value, out int imageIndex) {
			imageIndex = -1;
			// A Hashtable returns null for a missing key, so a missing entry simply yields false.
			// The table itself must already exist.
			object index = imageIndices[value ?? BaseRowsKeeper.NullObject];
			if (index is int) { imageIndex = (int)index; return true; }
			return false;
		}

		static bool IsEnumValue(object value) {
			// Only these integer types count as enum-like. Unsigned and other numeric types are
			// excluded.
			return value is Enum || value is int || value is long || value is byte || value is short;
		}

		int GetEnumValueImageIndex(object value) {
			if (HasDataItems) {
				int imageIndex;
				if (TryGetImageIndex(value, out imageIndex))
					return imageIndex;
			}
			// Falls back to the numeric value as the image index. For example, enum member 3 maps
			// to image 3, and values outside the int range are truncated by the cast.
			return (int)Convert.ToInt64(value);
		}
	}
	/// <summary>
	/// Provides data for queries of the values displayed in an Excel UI filter of a grid column.
	/// </summary>
	/// <typeparam name="TColumn">The grid column class.</typeparam>
	public class ExcelFilteringDataEventArgs<TColumn> : ExcelFilteringDataEventArgs {
		readonly TColumn column;

		/// <summary>
		/// Initializes a new instance of the <see cref="ExcelFilteringDataEventArgs{TColumn}"/> class with the specified column and arrays of values and display texts.
		/// </summary>
		/// <param name="column">The grid column associated with the corresponding Excel UI filter.</param>
		/// <param name="values">An <see cref="Array"/> of <see cref="Object"/> values.</param>
		/// <param name="displayTexts">An <see cref="Array"/> of <see cref="String"/> display texts.</param>
		protected ExcelFilteringDataEventArgs(TColumn column, object[] values, string[] displayTexts) : base(values, displayTexts) {
			this.column = column;
			// Without a column no editor is queried, so images and HTML settings stay at their
			// defaults.
			if (column != null) {
				RepositoryItem edit = GetColumnEdit();
				// Images are set up before HTML drawing is decided. EnsureHtmlDraw only copies
				// editor HtmlImages when none are set yet.
				InitializeDataImages(edit);
				EnsureHtmlDraw(edit);
			}
		}

		/// <summary>
		/// Gets the grid column associated with the filter.
		/// </summary>
		public virtual TColumn Column { get { return column; } }
		/// <summary>
		/// Provides an ability to get an associated column's editor.
		/// </summary>
		/// <returns>The associated column's editor. By default it's <see langword="null" />.</returns>
		protected virtual RepositoryItem GetColumnEdit() { return null; }
	}

	/// <summary>
	/// Represents a filter item in an Excel UI filter.
	/// </summary>
	public abstract class ExcelFilterItemBase {

		/// <summary>
		/// Returns the filter item's display text.
		/// </summary>
		/// <returns>The filter item's display text.</returns>
		protected abstract string GetText();
		/// <summary>
		/// Provides an ability to draw data image within filter items.
		/// </summary>
		/// <returns>An <see cref="Object"/> that represents custom images.</returns>
		protected internal abstract object GetHtmlImages();
		/// <summary>
		/// Gets the filter item's Html-formatted display text.
		/// </summary>
		public virtual string HtmlText { get; set; }
		/// <summary>
		/// Gets a value indicating whether the according filter item is displayed as an html-formatted text.
		/// </summary>
		protected internal virtual bool IsHtmlDraw { get { return !string.IsNullOrEmpty(HtmlText); } }

		/// <summary>
		/// Returns the filter item's display text.
		/// </summary>
		/// <returns>The filter item's display text.</returns>
		protected internal virtual string GetDrawText() {
			// Non-empty HTML text takes priority over the plain text.
			if (!string.IsNullOrEmpty(HtmlText))
				return HtmlText;
			return GetText();
		}
	}
	/// <summary>
	/// Represents a data item in an Excel UI filter.
	/// </summary>
	public class ExcelFilterDataItem : ExcelFilterItemBase {
		internal static IExcelFilterDataItemLookup EmptyLookup { get { return EmptyExcelFilterDataItemLookup.Instance; } }

		sealed class EmptyExcelFilterDataItemLookup : IExcelFilterDataItemLookup {
			EmptyExcelFilterDataItemLookup() { }
			ExcelFilterDataItem IExcelFilterDataItemLookup.this[object value] { get { return null; } }
			internal static readonly IExcelFilterDataItemLookup Instance = new EmptyExcelFilterDataItemLookup();
		}

		/// <summary>
		/// Position in Values for items backed by the args, and -1 for standalone items.
		/// </summary>
		internal readonly int index;
		readonly ExcelFilteringDataEventArgs args;
		object valueCore;
		string textCore;
		int imageIndexCore = -1;

		internal ExcelFilterDataItem(ExcelFilteringDataEventArgs args, int index) {
			this.args = args;
			this.index = index;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="ExcelFilterDataItem"/> class with the specified value and display text.
		/// </summary>
		/// <param name="value">The data item value.</param>
		/// <param name="text">The text to display.</param>
		public ExcelFilterDataItem(object value, string text) {
			index = -1;
			valueCore = value;
			textCore = text;
		}

		/// <summary>
		/// Returns the value of the underlying data item.
		/// </summary>
		public object Value {
			// Args-backed items read and write the shared arrays directly, so changing Value also
			// changes the matching entry in Values.
			get { return args != null ? args.Values[index] : valueCore; }
			set {
				if (args != null)
					args.Values[index] = value;
				else valueCore = value;
			}
		}

		/// <summary>
		/// Returns the display text of the underlying data item.
		/// </summary>
		public string Text {
			get { return args != null ? args.DisplayTexts[index] : textCore; }
			set {
				if (args != null)
					args.DisplayTexts[index] = value;
				else textCore = value;
			}
		}

		/// <summary>
		/// Gets an Html-formatted display text of the underlying data item.
		/// </summary>
		public override string HtmlText {
			get { return base.HtmlText; }
			set {
				base.HtmlText = value;
				if (args != null && !string.IsNullOrEmpty(value))
					args.MarkHtmlDrawAware();
			}
		}
		protected override sealed string GetText() { return Text; }
		protected internal sealed override object GetHtmlImages() {
			return args != null ? args.HtmlImages : null;
		}
		/// <summary>
		/// Returns the index of an image, associated with the underlying data item.
		/// </summary>
		public int ImageIndex {
			get {
				if (args != null) {
					// Args-backed items store image indices in the shared table keyed by current
					// value, so items with equal values share one index. The table must exist,
					// which requires Images or an image combo editor.
					object index = args.imageIndices[Value ?? BaseRowsKeeper.NullObject];
					return index is int ? (int)index : imageIndexCore;
				}
				return imageIndexCore;
			}
			set {
				if (args != null)
					args.imageIndices[Value ?? BaseRowsKeeper.NullObject] = value;
				else imageIndexCore = value;
			}
		}
	}
	/// <summary>
	/// Represents a filter item in an Excel UI filter that can be filtered.
	/// </summary>
	public class ExcelFilterItem : ExcelFilterItemBase, IUserDefinedFilterItem {
		internal object htmlImages;

		/// <summary>
		/// Initializes a new instance of the <see cref="ExcelFilterItem"/> class with the specified text and filter criteria.   
		/// </summary>
		/// <param name="text">The filter item text.</param>
		/// <param name="criteria">A <see cref="CriteriaOperator"/> object, which represents the filter item criteria.</param>
		public ExcelFilterItem(string text, CriteriaOperator criteria) {
			Text = text;
			Criteria = criteria;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="ExcelFilterItem"/> class with the specified text and filter criteria.   
		/// </summary>
		/// <param name="text">The filter item text.</param>
		/// <param name="criteriaString">The filter item criteria string.</param>
		public ExcelFilterItem(string text, string criteriaString) {
			Text = text;
			// The criteria string is parsed immediately, so malformed text fails here rather than
			// when the filter runs.
			Criteria = CriteriaOperator.Parse(criteriaString);
		}

		/// <summary>
		/// Gets the filter item text.
		/// </summary>
		public string Text { get; private set; }
		protected sealed override string GetText() { return Text; }
		protected internal sealed override object GetHtmlImages() {
			return htmlImages;
		}

		/// <summary>
		/// Gets the filter item criteria.
		/// </summary>
		public CriteriaOperator Criteria { get; private set; }

		string IUserDefinedFilterItem.Name { get { return Text; } }
	}

	public static class DataItemsExtension {
		public static void WithDataItems(this QueryLookupDataEventArgs e, Action<DataItems> action) {
			// Runs only when the result holds unique values as an object array. Any other result
			// shape is silently skipped.
			if (e.Result is UniqueValuesLookupData uniqueValues && uniqueValues.UniqueValues is object[] array)
				WithDataArgs(uniqueValues, action, new UniqueValuesDataArgs(array));
		}
		public static void WithDataItems(this QueryRangeDataEventArgs e, Action<DataItems> action) {
			if (e.Result is UniqueValuesRangeData uniqueValues && uniqueValues.UniqueValues is object[] array)
				WithDataArgs(uniqueValues, action, new UniqueValuesDataArgs(array));
		}
		public static void WithDataItems(this QueryEnumChoiceDataEventArgs e, Action<DataItems> action) {
			if (e.Result is UniqueValuesEnumChoiceData uniqueValues && uniqueValues.UniqueValues is object[] array)
				WithDataArgs(uniqueValues, action, new UniqueValuesDataArgs(array));
		}
		public static void WithDataItems(this QueryBooleanChoiceDataEventArgs e, Action<DataItems> action) {
			if (e.Result is UniqueValuesBooleanChoiceData uniqueValues && uniqueValues.UniqueValues is object[] array)
				WithDataArgs(uniqueValues, action, new UniqueValuesDataArgs(array));
		}
		private static void WithDataArgs(MetricAttributesData data, Action<DataItems> action, UniqueValuesDataArgs dataArgs) {
			// Handlers are not called for not-loaded data.
			if (action == null || dataArgs.IsNotLoaded)
				return;

			action(new DataItems(dataArgs));
			// The data lookup is attached only after the handler has finished its changes.
			data.SetDataItemsLookup(dataArgs);
		}
		sealed class UniqueValuesDataArgs : ExcelFilteringDataEventArgs {
			internal UniqueValuesDataArgs(object[] values) : base(values) { }
		}
		public sealed class DataItems : IEnumerable<ExcelFilterDataItem> {
			readonly ExcelFilteringDataEventArgs args;
			internal DataItems(ExcelFilteringDataEventArgs args) {
				this.args = args;
			}
			[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
			public bool IsNotLoaded { get { return args.IsNotLoaded; } }
			public object[] Values { get { return args.Values; } }
			public string[] DisplayTexts { get { return args.DisplayTexts; } }
			public IList<ExcelFilterDataItem> Items { get { return args.DataItems; } }
			public ExcelFilterDataItem Add(object value, string text, bool htmlText = false) {
				return args.AddData(value, text, htmlText);
			}
			public bool Remove(object value) {
				return args.RemoveData(value);
			}
			public bool ChangeText(object value, string text) {
				return args.ChangeText(value, text);
			}
			public bool ClearData() {
				return args.ClearData();
			}
			IEnumerator<ExcelFilterDataItem> IEnumerable<ExcelFilterDataItem>.GetEnumerator() { return ((IEnumerable<ExcelFilterDataItem>)args).GetEnumerator(); }
			IEnumerator IEnumerable.GetEnumerator() { return ((IEnumerable)args).GetEnumerator(); }
			public object HtmlImages { get { return args.HtmlImages; } set { args.HtmlImages = value; } }
			[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
			public object Images { get { return args.Images; } set { args.Images = value; } }
			[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
			public HorzAlignment ImageAlignment { get { return args.ImageAlignment; } set { args.ImageAlignment = value; } }
		}
	}
}
