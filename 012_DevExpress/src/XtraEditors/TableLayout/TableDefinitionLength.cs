namespace DevExpress.XtraEditors.TableLayout {
#if !DX_STANDIN
    using DevExpress.Utils.Controls;
#else
    using DevExpress.Utils;
#endif
    using DevExpress.Utils.Serializing;
    using System;
    using System.ComponentModel;

    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class TableDefinitionLength {
        private TableDefinitionLengthType unitTypeCore;
        private Double unitValueCore;
        private const double defaultUnitValue = 1.0;
        private const TableDefinitionLengthType defaultUnitType = TableDefinitionLengthType.Star;

        public TableDefinitionLength() {
            Value = defaultUnitValue;
            Type = defaultUnitType;
        }

        public TableDefinitionLength(double pixels) {
            Value = pixels;
            Type = TableDefinitionLengthType.Pixel;
        }

        public TableDefinitionLength(double unitValue, TableDefinitionLengthType widgetUnitType) {
            Value = unitValue;
            Type = widgetUnitType;
        }

        [Description("")]
        public event PropertyChangedEventHandler PropertyChanged;
        protected void RaisePropertyChanged(String propertyName) {
            if(PropertyChanged != null)
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
        }

        [DefaultValue(defaultUnitValue), XtraSerializableProperty(), Description("")]
        public Double Value {
            get { return unitValueCore; }
            // The equality check uses the unclamped value, so setting a negative value when the
            // stored value is 0 still raises Value.
            set {
                if(unitValueCore == value)
                    return;
                // Negative lengths are stored as 0; for example -5 becomes 0.
                unitValueCore = Math.Max(0, value);
                RaisePropertyChanged("Value");
            }
        }
        [DefaultValue(defaultUnitType), XtraSerializableProperty(), Description("")]
        public TableDefinitionLengthType Type {
            get { return unitTypeCore; }
            set {
                if(unitTypeCore == value)
                    return;
                unitTypeCore = value;
                RaisePropertyChanged("Type");
            }
        }

        internal bool HasDefaultValues {
            get { return Value == defaultUnitValue && Type == defaultUnitType; }
        }
        /// <summary>
        /// With raiseChanges false, the fields are written directly and no PropertyChanged is
        /// raised.
        /// </summary>
        public void Assign(TableDefinitionLength length, bool raiseChanges = true) {
            if(raiseChanges) {
                this.Type = length.Type;
                this.Value = length.Value;
                return;
            }
            this.unitValueCore = length.Value;
            this.unitTypeCore = length.Type;
        }
        /// <summary>
        /// Resets to 1 Star without raising PropertyChanged.
        /// </summary>
        internal void Reset() {
            unitTypeCore = defaultUnitType;
            unitValueCore = defaultUnitValue;
        }
#if !DX_STANDIN
        public override string ToString() {
            return OptionsHelper.GetObjectText(this);
        }
#endif
    }
}
