/*
 * Builds and runs an expression editor for data columns or for a filter control, finding optional
 * UI and data-access helper types by name at run time and calling their static methods through
 * reflection. When those helper types are not found, the context falls back to a plain
 * ExpressionEditorContext and the view comes back null. GetExpressionEditorContext fills the
 * context with column captions and types, then adds any extra columns that the data-access helper
 * reports for the list source. Each RunExpressionEditor overload builds a context and a view,
 * passes them to ExpressionEditorUIHelper, and disposes the view afterward when it is disposable.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using DevExpress.Data;
using DevExpress.Data.Controls.ExpressionEditor;
using DevExpress.Data.ExpressionEditor;
using DevExpress.Data.Internal;
using DevExpress.Data.Utils;
using DevExpress.Data.WinControls.ExpressionEditor;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Menu;
using ColumnInfo = DevExpress.Data.Controls.ExpressionEditor.ColumnInfo;
using ExpressionEditorContext = DevExpress.Data.Controls.ExpressionEditor.ExpressionEditorContext;
using IExpressionEditorView = DevExpress.Data.Controls.ExpressionEditor.IExpressionEditorView;
using DevExpress.Data.Controls.ExpressionEditor;

namespace DevExpress.XtraEditors.ExpressionEditor
{

    /// <summary>
    /// Argument base that carries the expression string, view and context for an editor, and is
    /// hidden from the designer and IntelliSense.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
    public abstract class FilterExpressionEditorEventArgsBase : AutoCompleteExpressionEditorEventArgs
    {
        protected FilterExpressionEditorEventArgsBase(string expressionString, IExpressionEditorView expressionEditorView, ExpressionEditorContext expressionEditorContext)
        {
            ExpressionEditorView = expressionEditorView;
            ExpressionEditorContext = expressionEditorContext;
            ExpressionString = expressionString;
            // Defaults to true, and the setter lets code that receives these arguments change it.
            ShowExpressionEditor = true;
        }

        /// <summary>
        /// Passes straight through to the base property; the override only hides it from the
        /// designer and IntelliSense.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public override bool ConvertExpressionStringToCaption { get { return base.ConvertExpressionStringToCaption; } set { base.ConvertExpressionStringToCaption = value; } }

        public bool ShowExpressionEditor { get; set; }
    }

    public class ExpressionEditorHelper
    {
        /// <summary>
        /// Lazily filled cache; a null value means the type is not yet resolved or could not be
        /// found, so a failed lookup is retried on every access.
        /// </summary>
        static Type expressionEditorContextHelperUIType;
        private static Type ExpressionEditorContextHelperUIType
        {
            get
            {
                if (expressionEditorContextHelperUIType == null)
                {
                    expressionEditorContextHelperUIType = SafeTypeResolver.GetKnownType(DXAssemblies.DataAccessUI, "DevExpress.DataAccess.UI.ExpressionEditor.ExpressionEditorContextHelperUI");
                }

                return expressionEditorContextHelperUIType;
            }
        }

        /// <summary>
        /// Cached the same way as the UI helper type, with a retry on every access while it stays
        /// null.
        /// </summary>
        static Type expressionEditorContextHelperType;

        private static Type ExpressionEditorContextHelperType
        {
            get
            {
                if (expressionEditorContextHelperType == null)
                {
                    expressionEditorContextHelperType = SafeTypeResolver.GetKnownType(DXAssemblies.DataAccess, "DevExpress.DataAccess.ExpressionEditor.ExpressionEditorContextHelper");
                }

                return expressionEditorContextHelperType;
            }
        }

        public static bool IsAutoCompleteExpressionEditorExisted { get { return ExpressionEditorContextHelperUIType != null; } }
        /// <summary>
        /// Custom expressions need both helpers: the UI helper supplies the context and the
        /// data-access helper supplies the list-source columns.
        /// </summary>
        public static bool CanAddCustomExpressions { get { return ExpressionEditorContextHelperUIType != null && ExpressionEditorContextHelperType != null; } }

        public static IExpressionEditorView GetExpressionEditorView(UserLookAndFeel lookAndFeel, IDXMenuManager menuManager)
        {
            // Matches a public static GetView with exactly these two parameter types; a missing
            // type or method leaves this null, and the method then returns null.
            var createContextUI = ExpressionEditorContextHelperUIType?.GetMethod("GetView", BindingFlags.Static | BindingFlags.Public, null, new Type[] { typeof(UserLookAndFeel), typeof(IDXMenuManager) }, null);
            return (IExpressionEditorView)createContextUI?.Invoke(null, new object[] { lookAndFeel, menuManager });
        }

        public static IExpressionEditorView GetExpressionEditorView(UserLookAndFeel lookAndFeel, IDXMenuManager menuManager, System.Windows.Forms.Control ownerControl)
        {
            // Same lookup as the other overload, but it also needs a Control parameter for the
            // owner.
            var createContextUI = ExpressionEditorContextHelperUIType?.GetMethod("GetView", BindingFlags.Static | BindingFlags.Public, null, new Type[] { typeof(UserLookAndFeel), typeof(IDXMenuManager), typeof(System.Windows.Forms.Control) }, null); ;

            return (IExpressionEditorView)createContextUI?.Invoke(null, new object[] { lookAndFeel, menuManager, ownerControl });
        }

        public static ExpressionEditorContext GetExpressionEditorContext(UserLookAndFeel lookAndFeel, IDataColumnInfo context)
        {
            var createContextUIMi = ExpressionEditorContextHelperUIType?.GetMethod("CreateContext", new Type[] { typeof(UserLookAndFeel) });
            // With no UI helper, or a helper that returns null, an empty ExpressionEditorContext
            // is used instead.
            var result = (ExpressionEditorContext)createContextUIMi?.Invoke(null, new object[] { lookAndFeel }) ?? new ExpressionEditorContext();

            var getColumnsMi = ExpressionEditorContextHelperType?.GetMethod("GetColumns", new Type[] { typeof(object) });

            // Columns are exposed under their Caption, not their FieldName, so expressions in the
            // editor refer to captions.
            var columnInfoList = context.Columns.Select(c => new ColumnInfo { Name = c.Caption, Type = c.FieldType });
            result.Columns.AddRange(columnInfoList);

            // Reuses the variable for the helper's columns; it becomes null when the helper is
            // missing or its result is not an IEnumerable<ColumnInfo>, and a null Controller
            // passes null as the list source.
            columnInfoList = getColumnsMi?.Invoke(null, new object[] { context.Controller?.ListSource }) as IEnumerable<ColumnInfo>;

            if (columnInfoList != null)
            {
                // Drops list columns whose name equals some context column's FieldName. For
                // example, with FieldName "Price" and Caption "Unit Price", the list column
                // "Price" is skipped, so the field does not appear twice.
                var additionalColumnsFromListColumns = columnInfoList.Where(c => context.Columns.All(cc => c.Name != cc.FieldName));

                foreach (var ci in additionalColumnsFromListColumns)
                {
                    // Also skips a list column whose name already matches a caption added above,
                    // so names in the context stay unique.
                    var existingColumns = result.Columns.Find(c => c.Name == ci.Name);
                    if (existingColumns == null)
                    {
                        result.Columns.Add(ci);
                    }
                }
            }

            return result;
        }

        public static bool RunExpressionEditor(ref string expressionString, IDataColumnInfo context, UserLookAndFeel lookAndFeel, IDXMenuManager menuManager, bool convertExpressionStringToCaption)
        {
            // Captions are used while the editor is open so the text matches the caption-named
            // columns in the context.
            expressionString = convertExpressionStringToCaption ? UnboundExpressionConvertHelper.ConvertToCaption(context, expressionString) : expressionString;
            ExpressionEditorContext expressionEditorContext = GetExpressionEditorContext(lookAndFeel, context);
            IExpressionEditorView testView = GetExpressionEditorView(lookAndFeel, menuManager);
            try
            {
                // The callback turns captions back into field names and validates them, returning
                // null on success and an empty string when validation throws.
                bool ret = ExpressionEditorUIHelper.RunExpressionEditor(ref expressionString, testView, expressionEditorContext, e =>
                {
                    string fieldsExp = UnboundExpressionConvertHelper.ConvertToFields(context, e);
                    try
                    {
                        UnboundExpressionConvertHelper.ValidateExpressionFields(context, fieldsExp);
                        return null;
                    }
                    catch
                    {
                        return string.Empty;
                    }
                });
                // Converts back to field names whatever the editor returned, so the caller always
                // gets field-based text when conversion is on.
                expressionString = convertExpressionStringToCaption ? UnboundExpressionConvertHelper.ConvertToFields(context, expressionString) : expressionString;
                return ret;
            }
            finally
            {
                // Runs even when the editor throws; a null view fails the is-check and is skipped.
                if (testView is IDisposable)
                {
                    ((IDisposable)testView).Dispose();
                }
            }
        }

        /// <summary>
        /// Unlike the column overload, this one uses only the filter control's captions, with no
        /// list-source columns, no caption conversion and no validation callback.
        /// </summary>
        public static bool RunExpressionEditor(ref string expressionString, FilterControl filterControl)
        {
            var mi = ExpressionEditorContextHelperUIType?.GetMethod("CreateContext", new Type[] { typeof(UserLookAndFeel) });
            ExpressionEditorContext expressionEditorContext = (ExpressionEditorContext)mi?.Invoke(null, new object[] { filterControl.LookAndFeel }) ?? new ExpressionEditorContext();

            foreach (var column in filterControl.FilterColumns)
            {
                expressionEditorContext.Columns.Add(new ColumnInfo { Name = column.ColumnCaption, Type = column.ColumnType });
            }
            IExpressionEditorView testView = GetExpressionEditorView(filterControl.LookAndFeel, filterControl.MenuManager);
            try
            {
                return ExpressionEditorUIHelper.RunExpressionEditor(ref expressionString, testView, expressionEditorContext);
            }
            finally
            {
                if (testView is IDisposable)
                {
                    ((IDisposable)testView).Dispose();
                }
            }
        }
    }
}
