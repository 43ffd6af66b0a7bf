namespace DevExpress.XtraEditors.TableLayout {
#if !DX_STANDIN
    using DevExpress.Utils.Controls;
#else
    using DevExpress.Utils;
#endif
    using DevExpress.Utils.Serializing;
    using System;
    using System.ComponentModel;

    /// <summary>
    /// Base for row and column definitions; any change to Length or its properties is forwarded
    /// through LengthChanged.
    /// </summary>
    public class BaseTableDefinition : ICloneable {
        public event EventHandler LengthChanged;
        public BaseTableDefinition() {
            lengthCore = new TableDefinitionLength(1.0, TableDefinitionLengthType.Star);
            lengthCore.PropertyChanged += new PropertyChangedEventHandler(OnPropertiesChanged);
            visibleCore = true;
        }

        bool visibleCore;
        int actualLengthCore;

        TableDefinitionLength lengthCore;
        [Category("Layout"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), XtraSerializableProperty(XtraSerializationVisibility.Content)]
        public TableDefinitionLength Length {
            get { return lengthCore; }
            set {
                // The handler is detached before the compare and reattached after, so assigning
                // the same instance does not add a second subscription.
                lengthCore.PropertyChanged -= new PropertyChangedEventHandler(OnPropertiesChanged);
                if(lengthCore != value) {
                    lengthCore = value;
                    // The sender here is the definition, while changes inside the length are sent
                    // with the length as sender.
                    OnPropertiesChanged(this, new PropertyChangedEventArgs("LenghtCore"));
                }
                // Null is allowed here, but Assign and Clone read Length without a check.
                if(lengthCore != null) lengthCore.PropertyChanged += new PropertyChangedEventHandler(OnPropertiesChanged);
            }
        }

        protected void OnPropertiesChanged(object sender, PropertyChangedEventArgs e) {
            RaiseLengthChanged(sender, e);
        }
        void RaiseLengthChanged(object sender, PropertyChangedEventArgs e) {
            if(LengthChanged != null) LengthChanged(sender, e);
        }

        /// <summary>
        /// Returns true only when the value actually changed.
        /// </summary>
        internal virtual bool SetAcutalLength(int value) {
            if(actualLengthCore != value) {
                actualLengthCore = value;
                return true;
            }
            return false;
        }

        [Browsable(false)]
        public int ActualLength { get { return actualLengthCore; } }

        [Browsable(false)]
        public bool IsVisible { get { return visibleCore; } }
        public virtual BaseTableDefinition Clone() {
            BaseTableDefinition res = CreateNewInstance();
            res.Assign(this);
            return res;
        }
        /// <summary>
        /// Copies only the length; subclasses add their own padding and height fields.
        /// </summary>
        public virtual void Assign(BaseTableDefinition src) {
            this.Length.Type = src.Length.Type;
            this.Length.Value = src.Length.Value;
        }
        protected virtual BaseTableDefinition CreateNewInstance() {
            return new BaseTableDefinition();
        }
        #region ICloneable Members
        object ICloneable.Clone() {
            return Clone();
        }
        #endregion
#if !DX_STANDIN
        public override string ToString() {
            return OptionsHelper.GetObjectText(this);
        }
#endif
    }

    public class TableColumnDefinition : BaseTableDefinition {
        protected override BaseTableDefinition CreateNewInstance() {
            return new TableColumnDefinition();
        }
        int paddingLeft;
        [DefaultValue(0), DXCategory(CategoryName.Layout)]
        public int PaddingLeft {
            get { return paddingLeft; }
            set {
                if(paddingLeft == value)
                    return;
                paddingLeft = value;
                OnPropertiesChanged(this, new PropertyChangedEventArgs("PaddingLeft"));
            }
        }
        int paddingRight;
        [DefaultValue(0), DXCategory(CategoryName.Layout)]
        public int PaddingRight {
            get { return paddingRight; }
            set {
                if(paddingRight == value)
                    return;
                paddingRight = value;
                OnPropertiesChanged(this, new PropertyChangedEventArgs("PaddingRight"));
            }
        }
        /// <summary>
        /// Paddings are copied only when the source is also a column definition.
        /// </summary>
        public override void Assign(BaseTableDefinition src) {
            base.Assign(src);
            TableColumnDefinition col = src as TableColumnDefinition;
            if(col != null) {
                this.PaddingLeft = col.PaddingLeft;
                this.PaddingRight = col.PaddingRight;
            }
        }
    }

    public class TableRowDefinition : BaseTableDefinition {
        protected override BaseTableDefinition CreateNewInstance() {
            return new TableRowDefinition();
        }
        bool autoHeight;
        [DefaultValue(false), DXCategory(CategoryName.Layout)]
        public bool AutoHeight {
            get { return autoHeight; }
            set {
                if(autoHeight == value)
                    return;
                autoHeight = value;
                OnPropertiesChanged(this, new PropertyChangedEventArgs("AutoHeight"));
            }
        }
        int paddingTop;
        [DefaultValue(0), DXCategory(CategoryName.Layout)]
        public int PaddingTop {
            get { return paddingTop; }
            set {
                if(paddingTop == value)
                    return;
                paddingTop = value;
                OnPropertiesChanged(this, new PropertyChangedEventArgs("PaddingTop"));
            }
        }
        int paddingBottom;
        [DefaultValue(0), DXCategory(CategoryName.Layout)]
        public int PaddingBottom {
            get { return paddingBottom; }
            set {
                if(paddingBottom == value)
                    return;
                paddingBottom = value;
                OnPropertiesChanged(this, new PropertyChangedEventArgs("PaddingBottom"));
            }
        }
        /// <summary>
        /// Padding and AutoHeight are copied only when the source is also a row definition.
        /// </summary>
        public override void Assign(BaseTableDefinition src) {
            base.Assign(src);
            TableRowDefinition row = src as TableRowDefinition;
            if(row != null) {
                this.PaddingTop = row.PaddingTop;
                this.PaddingBottom = row.PaddingBottom;
                this.AutoHeight = row.AutoHeight;
            }
        }
    }

#if !DX_STANDIN
    [
    TypeConverter(typeof(DevExpress.Utils.Design.UniversalCollectionTypeConverter)),
    RefreshProperties(RefreshProperties.All),
    ListBindable(false)
    ]
    public class TableColumnDefinitionCollection : TableDefinitionCollection<TableColumnDefinition> {
    }

    [
    TypeConverter(typeof(DevExpress.Utils.Design.UniversalCollectionTypeConverter)),
    RefreshProperties(RefreshProperties.All),
    ListBindable(false)
    ]
    public class TableRowDefinitionCollection : TableDefinitionCollection<TableRowDefinition> {
    }

    [
    TypeConverter(typeof(DevExpress.Utils.Design.UniversalCollectionTypeConverter)),
    RefreshProperties(RefreshProperties.All),
    ListBindable(false)
    ]
    public class TableSpanCollection : TableDefinitionCollection<TableSpan> {
    }
#endif
}
