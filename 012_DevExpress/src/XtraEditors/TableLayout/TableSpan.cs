namespace DevExpress.XtraEditors.TableLayout {
#if !DX_STANDIN
    using DevExpress.Utils.Controls;
#else
    using DevExpress.Utils;
#endif
    using System;
    using System.ComponentModel;

    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class TableSpan : ICloneable {
        private const int defaultSpan = 1;
        private const int defaultIndex = 0;
        public TableSpan() {
            this.RowIndex = defaultIndex;
            this.ColumnIndex = defaultIndex;
            this.RowSpan = defaultSpan;
            this.ColumnSpan = defaultSpan;
        }

        int rowIndex;
        [DefaultValue(defaultIndex)]
        public int RowIndex {
            get { return rowIndex; }
            set {
                // Setting the same value raises no PropertyChanged.
                if(rowIndex == value) return;
                rowIndex = value;
                RaisePropertyChanged("RowIndex");
            }
        }
        int columnIndex;
        [DefaultValue(defaultIndex)]
        public int ColumnIndex {
            get { return columnIndex; }
            set {
                if(columnIndex == value) return;
                columnIndex = value;
                RaisePropertyChanged("ColumnIndex");
            }
        }
        int columnSpan = defaultSpan;
        [DefaultValue(defaultSpan)]
        public int ColumnSpan {
            get { return columnSpan; }
            set {
                // A span of 0 or less becomes 1; for example ColumnSpan = -3 stores 1.
                value = Math.Max(defaultSpan, value);
                if(columnSpan == value) return;
                columnSpan = value;
                RaisePropertyChanged("ColumnSpan");
            }
        }
        int rowSpan = defaultSpan;
        [DefaultValue(defaultSpan)]
        public int RowSpan {
            get { return rowSpan; }
            set {
                value = Math.Max(defaultSpan, value);
                if(rowSpan == value) return;
                rowSpan = value;
                RaisePropertyChanged("RowSpan");
            }
        }
        public event PropertyChangedEventHandler PropertyChanged;
        protected void RaisePropertyChanged(string propertyName) {
            if(PropertyChanged != null) PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
        }
#if !DX_STANDIN
        public override string ToString() {
            return OptionsHelper.GetObjectText(this);
        }
#endif
        #region ICloneable Members
        public object Clone() {
            TableSpan span = new TableSpan();
            span.Assign(this);
            return span;
        }
        #endregion
        /// <summary>
        /// Each property is copied through its setter, so the copy raises PropertyChanged once for
        /// each value that differs.
        /// </summary>
        public void Assign(TableSpan src) {
            this.RowIndex = src.RowIndex;
            this.ColumnIndex = src.ColumnIndex;
            this.RowSpan = src.RowSpan;
            this.ColumnSpan = src.ColumnSpan;
        }
    }
}
