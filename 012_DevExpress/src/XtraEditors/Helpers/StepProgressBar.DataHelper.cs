/*
 * Binds an HTML content control to a data source and reads field values from it as display text.
 * ContentPresenterData keeps the source and wraps any object it cannot bind directly in a private
 * BindingSource subclass. It creates the grid data controller on first use, and the controller's
 * list, source and row-count events all invalidate the owner's content layout. The controller and
 * its helper subclasses add on-demand creation of dotted (complex) columns.
 * ContentControlHtmlContext passes HTML element mouse, focus and selection events to the owner
 * control and asks it to repaint afterwards.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Data.Helpers;
using DevExpress.Utils.DragDrop;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Internal;
using DevExpress.XtraEditors.ListControls;

namespace DevExpress.XtraEditors.Helpers {
    public class ContentPresenterData {
        /// <summary>
        /// Returned for null-like values, and compared against the value when the column converter
        /// is an EnumConverter.
        /// </summary>
        readonly static string EmptyConvertStringValue = string.Empty;
        readonly IHtmlContentControl owner;
        HtmlContentControlDataController dataControllerCore;
        object dataSourceCore;

        /// <summary>
        /// The owner supplies design-mode state and receives every content invalidation raised by
        /// controller events.
        /// </summary>
        public ContentPresenterData(IHtmlContentControl owner) {
            this.owner = owner;
        }
        public bool DesignMode { get { return owner.IsDesignMode; } }
        /// <summary>
        /// Handlers are removed before the controller is disposed, so the disposed controller keeps
        /// no reference back to this object. Unwrap disposes only the wrapper created by this
        /// class; a source supplied by the caller is left alone.
        /// </summary>
        public void ReleaseData() {
            UnsubscribeOnDataControllerEvents(dataControllerCore);
            DevExpress.Utils.DisposeHelper.Dispose(ref dataControllerCore);
            DataSourceHelper.Unwrap(dataSourceCore);
            dataSourceCore = null;
        }
        public event EventHandler DataSourceChanged;

        /// <summary>
        /// Any access, including the first GetRowValue or IsContainsColumn call, creates the
        /// controller and subscribes its events exactly once.
        /// </summary>
        public HtmlContentControlDataController DataController {
            get {
                if(dataControllerCore == null) {
                    dataControllerCore = CreateDataController();
                    SubscribeOnDataControllerEvents(dataControllerCore);
                }
                return dataControllerCore;
            }
        }
        /// <summary>
        /// The setter treats DBNull as null. Assigning the same reference, or a source equal to the
        /// current one, does nothing and raises no event. An object that DataSourceHelper.IsValid
        /// rejects, such as a single plain object rather than a list, is stored inside a new
        /// wrapper.
        /// </summary>
        public object DataSource {
            get { return dataSourceCore; }
            set {
                if(value == DBNull.Value) value = null;
                if(value == this.DataSource) return;
                if(value != null && this.DataSource != null && this.DataSource.Equals(value)) return;
                if(!DataSourceHelper.IsValid(value))
                    value = DataSourceHelper.Wrap(value);

                dataSourceCore = value;
                OnDataSourceChanged();
            }
        }
        /// <summary>
        /// The controller is given the new source and refreshed before DataSourceChanged fires, so
        /// subscribers already see the new rows.
        /// </summary>
        void OnDataSourceChanged() {
            DataController.SetDataSource(null, DataSource, string.Empty);
            DataController.RefreshData();
            DataSourceChanged?.Invoke(this, EventArgs.Empty);
        }
        HtmlContentControlDataController CreateDataController() {
            return new HtmlContentControlDataController();
        }
        /// <summary>
        /// Ignores a null controller. Subscription happens only from the DataController getter,
        /// right after creation.
        /// </summary>
        void SubscribeOnDataControllerEvents(HtmlContentControlDataController dataController) {
            if(dataController == null) return;
            dataController.ListChanged += OnDataControllerListChanged;
            dataController.ListSourceChanged += OnDataControllerListSourceChanged;
            dataController.VisibleRowCountChanged += OnDataControllerVisibleRowCountChanged;
        }
        void UnsubscribeOnDataControllerEvents(HtmlContentControlDataController dataController) {
            if(dataController == null) return;
            dataController.ListChanged -= OnDataControllerListChanged;
            dataController.ListSourceChanged -= OnDataControllerListSourceChanged;
            dataController.VisibleRowCountChanged -= OnDataControllerVisibleRowCountChanged;
        }
        /// <summary>
        /// All three controller events end in the same content invalidation.
        /// </summary>
        void OnDataControllerVisibleRowCountChanged(object sender, EventArgs e) {
            DataControllerSourceChanged();
        }
        void OnDataControllerListSourceChanged(object sender, System.EventArgs e) {
            DataControllerSourceChanged();
        }
        void OnDataControllerListChanged(object sender, ListChangedEventArgs e) {
            DataControllerSourceChanged();
        }
        /// <summary>
        /// Only the content part of the HTML layout is invalidated.
        /// </summary>
        void DataControllerSourceChanged() {
            owner.Invalidate(DxHtmlLayoutChangeActions.Content);
        }
        /// <summary>
        /// Writes go to the controller's current row, while GetRowValue always reads row 0.
        /// </summary>
        public void SetRowValue(string fieldName, object value){
            DataController.SetCurrentRowValue(fieldName, value);
        }
        /// <summary>
        /// A dotted field name may create a complex column as a side effect. The method returns
        /// null when the field is neither an existing column nor a creatable dotted path.
        /// </summary>
        public object GetRowValue(string fieldName){
            if(IsContainsColumn(fieldName))
                return DataController.GetRowValue(0, fieldName);
            return null;
        }
        /// <summary>
        /// Returns the text and also hands back the raw value, so a caller gets both from a single
        /// lookup.
        /// </summary>
        public string GetRowValueDisplayText(string fieldName, out object value) {
            object obj = GetRowValue(fieldName);
            value = obj;
            return GetDisplayText(fieldName, obj);
        }
        /// <summary>
        /// A null value gives an empty string without consulting any converter.
        /// </summary>
        public string GetDisplayText(string fieldName, object value) {
            if(value != null) return ConvertValueToString(fieldName, value);
            return string.Empty;
        }
        /// <summary>
        /// Conversion order: strings are returned as they are, and null-like values become empty.
        /// If the column has a converter, enum values under an EnumConverter use the cached enum
        /// display text, and everything else goes through the converter. Without a converter, enums
        /// use the cached display text and other values use Convert.ToString with the current
        /// culture; for example, an int 5 becomes "5".
        /// </summary>
        protected internal virtual string ConvertValueToString(string fieldName, object value) {
            if (value is string) return (string)value;
            if (ListDataAdapter.IsNullValue(value)) return EmptyConvertStringValue;
            TypeConverter converter = GetViewMemberConverter(fieldName);
            if(converter != null) {
                if(converter.GetType() == typeof(EnumConverter)) {
                    if(object.Equals(EmptyConvertStringValue, value)) return EmptyConvertStringValue;
                    if(value is Enum) {
                        return EnumDisplayTextHelper.GetCachedDisplayText(value);
                    }
                }
                return converter.ConvertToString(value);
            }
            if(value is Enum) {
                return EnumDisplayTextHelper.GetCachedDisplayText(value);
            } else return Convert.ToString(value, CultureInfo.CurrentCulture);
        }
        /// <summary>
        /// Returns null when the column is unknown or has no property descriptor.
        /// </summary>
        TypeConverter GetViewMemberConverter(string fieldName){
            TypeConverter converter = null;
            DevExpress.Data.DataColumnInfo info = DataController.Columns[fieldName];
            if(info != null && info.PropertyDescriptor != null)
                converter = info.PropertyDescriptor.Converter;
            return converter;
        }
        /// <summary>
        /// The method can add a column to the controller, so it is not a pure query.
        /// </summary>
        public bool IsContainsColumn(string fieldName){
            if(DataController.ContainsColumn(fieldName))
                return true;
            else
                return CheckCreateComplexDescriptorColumn(fieldName);
        }
        /// <summary>
        /// Only names containing a dot are tried. For example, "Customer.Name" reaches the
        /// controller, while "Name" returns false without touching it. The helper reports true once
        /// it has populated the column.
        /// </summary>
        public bool CheckCreateComplexDescriptorColumn(string fieldName){
            if (!fieldName.Contains(".")) return false;
            return DataController.CheckCreateComplexDescriptorColumn(fieldName);
        }
        static class DataSourceHelper {
            /// <summary>
            /// Null stays null. Any other object becomes the DataSource of a new wrapper instance,
            /// which Unwrap can later recognize by its type.
            /// </summary>
            public static BindingSource Wrap(object dataSource) {
                if(dataSource == null)
                    return null;
                return new BindingSourceWrapper { DataSource = dataSource };
            }
            public static void Unwrap(object dataSource) {
                BindingSourceWrapper wrapper = dataSource as BindingSourceWrapper;
                if (wrapper != null) wrapper.Dispose();
            }
            /// <summary>
            /// Null, lists, list sources, DataSets, DataTables, other enumerables and Type objects
            /// are accepted as they are. Anything else returns false and the setter wraps it.
            /// </summary>
            public static bool IsValid(object dataSource) {
                if(dataSource == null) return true;
                if(dataSource is System.Collections.IList) return true;
                if(dataSource is System.ComponentModel.IListSource) return true;
                if(dataSource is System.Data.DataSet) return true;
                if(dataSource is System.Data.DataView) {
                    System.Data.DataView dataView = dataSource as System.Data.DataView;
                    return (dataView.Table != null);
                }
                if (dataSource is System.Data.DataTable) return true;
                if (dataSource is System.Collections.IEnumerable) return true;
                if (dataSource is System.Type) return true;
                return false;
            }
            /// <summary>
            /// Private marker type that tells Unwrap a BindingSource was created here rather than
            /// supplied by the caller.
            /// </summary>
            sealed class BindingSourceWrapper : BindingSource { }
        }
    }
    /// <summary>
    /// Overrides CreateHelper, so Helper is always an HtmlContentControlDataHelper and the cast in
    /// CheckCreateComplexDescriptorColumn holds.
    /// </summary>
    public class HtmlContentControlDataController : DevExpress.Data.GridDataController {
        public HtmlContentControlDataController() {
        }
        protected override BaseDataControllerHelper CreateHelper() {
            return new HtmlContentControlDataHelper(this);
        }
        public bool CheckCreateComplexDescriptorColumn(string fieldName) {
            return ((HtmlContentControlDataHelper)Helper).CheckCreateComplexDescriptorColumn(fieldName);
        }
    }
    public class HtmlContentControlDataHelper : ListDataControllerHelper {
        public HtmlContentControlDataHelper(DevExpress.Data.DataControllerBase controller) : base(controller) { }
        /// <summary>
        /// Builds a complex descriptor for the dotted path, populates it as a column and always
        /// reports success.
        /// </summary>
        public bool CheckCreateComplexDescriptorColumn(string fieldName) {
            PopulateColumn(CreateComplexDescriptor(new DevExpress.Data.ComplexColumnInfo(fieldName)));
            return true;
        }
    }
    /// <summary>
    /// Owner must be a Control that also implements ISupportLookAndFeel, because the container and
    /// skin lookups cast it to those types. Event forwarding only happens when the owner is an
    /// HtmlContentControl.
    /// </summary>
    class ContentControlHtmlContext : DxHtmlContext {
        readonly IHtmlContentControl Owner;
        public ContentControlHtmlContext(IHtmlContentControl owner) {
            Owner = owner;
        }
        /// <summary>
        /// Full invalidation, which redraws the owner after an element's state changes.
        /// </summary>
        void Update() {
            Owner.Invalidate(true);
        }
        /// <summary>
        /// The container is searched starting from the owner's parent control.
        /// </summary>
        protected override object GetContainerCore() {
            return DxHtmlBinderHelper.FindContainer(((Control)Owner).Parent);
        }
        protected override object SenderCore {
            get { return Owner; }
        }
        public override  DevExpress.Skins.ISkinProvider SkinProvider {
            get {
                return ((DevExpress.LookAndFeel.ISupportLookAndFeel)Owner).LookAndFeel;
            }
        }
        /// <summary>
        /// The cursor for the element under the pointer is applied directly to the owner.
        /// </summary>
        protected override void SetCursor(DxHtmlElementBase element) {
            Owner.Cursor = GetCursor(element);
        }
        /// <summary>
        /// Mouse down, out, over and up, together with focus and blur, all repaint after
        /// forwarding. Mouse move and click only forward the event, so moving over an element does
        /// not force a redraw.
        /// </summary>
        protected override void RaiseMouseDownCore(DxHtmlElementMouseEventArgs e) {
            var owner = Owner as HtmlContentControl;
            if (owner != null) owner.RaiseElementMouseDown(e);
            Update();
        }
        protected override void RaiseMouseMoveCore(DxHtmlElementMouseEventArgs e) {
            var owner = Owner as HtmlContentControl;
            if (owner != null) owner.RaiseElementMouseMove(e);
        }
        protected override void RaiseMouseOutCore(DxHtmlElementMouseEventArgs e) {
            var owner = Owner as HtmlContentControl;
            if (owner != null) owner.RaiseElementMouseOut(e);
            Update();
        }
        protected override void RaiseMouseOverCore(DxHtmlElementMouseEventArgs e) {
            var owner = Owner as HtmlContentControl;
            if (owner != null) owner.RaiseElementMouseOver(e);
            Update();
        }
        protected override void RaiseMouseUpCore(DxHtmlElementMouseEventArgs e) {
            var owner = Owner as HtmlContentControl;
            if (owner != null) owner.RaiseElementMouseUp(e);
            Update();
        }
        /// <summary>
        /// A focused element is synced with the owner's focus handling, and accessibility clients
        /// are told about it before the repaint.
        /// </summary>
        protected override void RaiseFocusCore(DxHtmlElementEventArgs e) {
            var owner = Owner as HtmlContentControl;
            if (owner != null) {
                owner.CheckFocusControl(e.Element);
                owner.NotifyAccessibilityClients(AccessibleEvents.Focus, e.Element);
            }
            Update();
        }
        /// <summary>
        /// Blur raises no owner event and only repaints.
        /// </summary>
        protected override void RaiseBlurCore(DxHtmlElementEventArgs e) {
            Update();
        }
        /// <summary>
        /// Load and double-click events are ignored.
        /// </summary>
        protected override void RaiseLoadCore(DxHtmlElementEventArgs e) { }
        protected override void RaiseMouseDoubleClickCore(DxHtmlElementMouseEventArgs e) { }
        protected override void RaiseMouseClickCore(DxHtmlElementMouseEventArgs e) {
            var owner = Owner as HtmlContentControl;
            if (owner != null) owner.RaiseElementMouseClick(e);
        }
        /// <summary>
        /// A selection change does a partial invalidation (false) first and then raises
        /// SelectedTextChanged on the owner.
        /// </summary>
        protected override void OnSelectionChangedCallback(DxHtmlRootElement root){
            var owner = Owner as HtmlContentControl;
            Owner.Invalidate(false);
            if (owner != null) owner.RaiseSelectedTextChanged();
        }
        /// <summary>
        /// A root invalidation requests a full invalidation of the owner.
        /// </summary>
        protected override void OnInvalidatedCallback(DxHtmlRootElement root) {
            Owner.Invalidate(true);
        }
        public override bool GetRightToLeft() {
            return Owner.IsRightToLeft;
        }
    }
}
