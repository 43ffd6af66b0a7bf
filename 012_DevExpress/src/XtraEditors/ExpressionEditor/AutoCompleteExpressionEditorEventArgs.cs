/*
 * Event data for expression-editor auto-completion. When the caption flag changes, it rebuilds the
 * editor context's column list from the data column info, naming each column by its caption or
 * field name. It then calls an overridable hook so subclasses can refresh column categories.
 */
using System;
using DevExpress.Data;
using DevExpress.Data.Controls.ExpressionEditor;
using DevExpress.XtraEditors.ExpressionEditor;
using System.Collections.Generic;
using System.Linq;

namespace DevExpress.XtraEditors.ExpressionEditor {
    public abstract class AutoCompleteExpressionEditorEventArgs : EventArgs {
        bool convertExpressionStringToCaption = true;
        protected IDataColumnInfo Context;
        public IExpressionEditorView ExpressionEditorView { get; set; }
        public ExpressionEditorContext ExpressionEditorContext { get; set; }
        public string ExpressionString { get; set; }
        public virtual bool ConvertExpressionStringToCaption {
            get { return convertExpressionStringToCaption; }
            set {
                // Assigning the same value does nothing, so the column list is rebuilt only on a
                // real change.
                if(convertExpressionStringToCaption == value) return;
                convertExpressionStringToCaption = value;
                // With no column source only the flag changes; otherwise ExpressionEditorContext
                // must already be set.
                if(Context == null) return;
                List<ColumnInfo> columns = ExpressionEditorContext.Columns;
                // The Select projection is deferred: it runs inside AddRange after Clear, and
                // reads the flag value already stored above.
                IEnumerable<ColumnInfo> settingColumns = Context.Columns.Select(c => {
                    ColumnInfo info = new ColumnInfo();
                    info.Name = convertExpressionStringToCaption ? c.Caption : c.FieldName;
                    info.Type = c.FieldType;
                    return info;
                });
                columns.Clear();
                columns.AddRange(settingColumns);
                UpdateColumnCategory();
            }
        }
        protected virtual void UpdateColumnCategory() { }
    }
}
