/*
 * Turns DataColumnInfo descriptions of data-source fields into filter columns that the filter tree
 * model can browse and edit. Each column resolves its editor, child properties and annotation
 * attributes lazily on first use and then caches them. The editor comes from a
 * CreateCustomRepositoryItem handler, then from the owning control's default editors repository,
 * then from a built-in mapping by value type. A caption change triggers a model rebuild, while the
 * editor and image setters only replace cached values. The collection builds one column per column
 * info through an overridable factory; the infos are passed in directly or read from a data source
 * via MasterDetailHelper.
 */
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Data.Utils;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using DevExpress.Data.Helpers;

namespace DevExpress.XtraEditors.Filtering {
    public class DataColumnInfoFilterColumn : FilterColumn {
        public readonly DataColumnInfo Column;
        List<IBoundProperty> children;
        RepositoryItem resolvedEditor;
        string resolvedCaption;
        System.Drawing.Image resolvedImage;
        IBoundProperty parent;
        bool isAggregate;
        bool isList;
        /// <summary>
        /// Set once children have been loaded from the model, so later reads return the cached list
        /// even if the model changes.
        /// </summary>
        bool childrenWereExpanded;
        AnnotationAttributes annotationAttributesCore;

        /// <summary>
        /// The caption is copied once here, so later changes to Column.Caption are not seen; only
        /// SetColumnCaption updates it.
        /// </summary>
        public DataColumnInfoFilterColumn(DataColumnInfo column, bool isList) {
            this.children = new List<IBoundProperty>();
            this.Column = column;
            this.resolvedCaption = Column.Caption;
            this.isList = isList;
        }
        public override void Dispose() {
            base.Dispose();
            DisposeHelper.Dispose(ref resolvedEditor);
        }
        public override List<IBoundProperty> Children {
            get {
                // Until a Model is assigned, this returns the empty list from the constructor
                // without marking expansion done, so a later read with a model still loads the
                // children.
                if(!childrenWereExpanded && Model != null) {
                    children = Model.GetChildrenProperties(this);
                    childrenWereExpanded = true;
                }
                return children;
            }
        }
        internal void SetIsAggregate(bool isAggregate) { this.isAggregate = isAggregate; }
        public override bool IsList {
            get { return isList; }
        }
        public override bool IsAggregate {
            get { return isAggregate; }
        }
        public override IBoundProperty Parent {
            get { return parent; }
            set { parent = value; }
        }
        public override bool HasChildren {
            // Reports true whether or not the Children list turns out to be empty.
            get { return true; }
        }
        public override RepositoryItem ColumnEditor {
            get {
                if(resolvedEditor == null) {
                    resolvedEditor = CreateRepository();
                }
                return resolvedEditor;
            }
        }
        /// <summary>
        /// The order sets priority: a handler that sets args.RepositoryItem wins, then the
        /// control's default repository, then GetRepositoryItemBase.
        /// </summary>
        protected virtual RepositoryItem CreateRepository() {
            CreateCustomRepositoryItemEventArgs args = new CreateCustomRepositoryItemEventArgs(this);
            if (CreateCustomRepositoryItem != null)
                CreateCustomRepositoryItem(this, args);
            if (args.RepositoryItem != null)
                return args.RepositoryItem;
            Type valueType = this.ColumnType;
            DefaultEditorsRepository defaultRepository = GetFilterControlEditorsRepository();
            if (defaultRepository != null) return defaultRepository.GetRepositoryItem(valueType, AnnotationAttributes);
            return GetRepositoryItemBase(valueType);
        }

        /// <summary>
        /// For an enum value whose type differs from the column's type, such as an enum value in an
        /// int? column (unwrapped to int), a default editor is swapped for the repository's string
        /// editor to produce the display text.
        /// </summary>
        protected internal override string GetDisplayText(object value) {
            RepositoryItem repositoryItem = this.ColumnEditor;
            if((value is Enum)) {
                DefaultEditorsRepository defaultRepository = GetFilterControlEditorsRepository();
                if(defaultRepository != null && defaultRepository.IsDefault(repositoryItem)) {
                    Type type = Nullable.GetUnderlyingType(this.ColumnType) ?? this.ColumnType;
                    if(type != value.GetType()) repositoryItem = defaultRepository.GetRepositoryItem(typeof(string));
                }
            }
            return repositoryItem.GetDisplayText(value);
        }

        /// <summary>
        /// The default editors repository is consulted only when the compatibility mode setting is
        /// later than v23_1.
        /// </summary>
        static bool UseDefaultEditorsRepositoryWhenChoosingDefaultEditor() {
            return WindowsFormsSettings.DefaultSettingsCompatibilityMode > WinDefaultSettingsCompatibilityMode.v23_1;
        }

        /// <summary>
        /// Returns null unless that setting allows it and the model is a WinFilterTreeNodeModel
        /// attached to a control.
        /// </summary>
        DefaultEditorsRepository GetFilterControlEditorsRepository() {
            if(!UseDefaultEditorsRepositoryWhenChoosingDefaultEditor()) {
                return null;
            }
            WinFilterTreeNodeModel winFilterTreeNodeModel = Model as WinFilterTreeNodeModel;
            if(winFilterTreeNodeModel == null || winFilterTreeNodeModel.Control == null) {
                return null;
            }
            return winFilterTreeNodeModel.Control.DefaultEditorsRepository;
        }
        private RepositoryItem GetRepositoryItemBase(Type columnType) {
            // Nullable types are unwrapped first, so bool? gets a check edit and DateTime? a date
            // edit, just like their plain types.
            Type nullableType = Nullable.GetUnderlyingType(columnType) ?? columnType;
            if (nullableType == typeof(bool))
                return new RepositoryItemCheckEdit();
            if (nullableType == typeof(DateTime))
                return new RepositoryItemDateEdit();
            if (nullableType.IsEnum)
                return CreateEnumRepositoryItem(nullableType);
            return new RepositoryItemTextEdit();
        }
        RepositoryItem CreateEnumRepositoryItem(Type enumType) {
            RepositoryItemImageComboBox item = new RepositoryItemImageComboBox();
            item.Items.AddEnum(enumType, false);
            return item;
        }
        public override string ColumnCaption {
            get { return resolvedCaption; }
        }
        public override Type ColumnType {
            get { return Column.Type; }
        }
        public override string FieldName {
            get { return Column.Name; }
        }
        public override System.Drawing.Image Image {
            get { return resolvedImage; }
        }
        protected override PropertyDescriptor Descriptor {
            get { return Column.PropertyDescriptor; }
        }
        protected AnnotationAttributes AnnotationAttributes {
            get {
                // Stays null when the column has no property descriptor, and creation is then
                // tried again on each read.
                if(this.annotationAttributesCore == null && Column.PropertyDescriptor != null) {
                    this.annotationAttributesCore = new AnnotationAttributes(Column.PropertyDescriptor);
                }
                return this.annotationAttributesCore;
            }
        }
        /// <summary>
        /// Once the cached editor is replaced, ColumnEditor no longer calls CreateRepository, and
        /// Dispose releases whatever item is held at that time.
        /// </summary>
        public override void SetColumnEditor(RepositoryItem item) {
            resolvedEditor = item;
        }
        public override void SetColumnCaption(string caption) {
            // An unchanged caption returns early, which avoids a needless RebuildModel.
            if(resolvedCaption == caption) return;
            resolvedCaption = caption;
            RebuildModel();
        }
        public override void SetImage(System.Drawing.Image image) {
            resolvedImage = image;
        }
        public event EventHandler<CreateCustomRepositoryItemEventArgs> CreateCustomRepositoryItem;
    }
    public class DataColumnInfoFilterColumnCollection : FilterColumnCollection {
        public DataColumnInfoFilterColumnCollection(DataColumnInfo[] columns) {
            Fill(columns);
        }
        public DataColumnInfoFilterColumnCollection(BindingContext context, object dataSource, string dataMember, FilterTreeNodeModel model) {
            Fill(new MasterDetailHelper().GetDataColumnInfo(context, dataSource, dataMember));
        }
        public DataColumnInfoFilterColumnCollection(object dataSource, FilterTreeNodeModel model) {
            Fill(new MasterDetailHelper().GetDataColumnInfo(null, dataSource, null));
        }
        /// <summary>
        /// Each column built here starts with isList false; a subclass can override this to build
        /// other column types.
        /// </summary>
        protected virtual FilterColumn CreateFilterColumn(DataColumnInfo column) { return new DataColumnInfoFilterColumn(column, false); }
        protected virtual void Fill(DataColumnInfo[] columns) {
            // A null array leaves the collection empty.
            if(columns == null) return;
            foreach(DataColumnInfo column in columns)
                Add(CreateFilterColumn(column));
        }
    }
}
