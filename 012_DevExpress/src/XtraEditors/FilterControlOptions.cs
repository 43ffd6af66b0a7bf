/*
 * Builds filter controls set up from a view mode, operand icon and menu flags, aggregate editing
 * and an expression context. A null options argument falls back to the shared defaults. Only
 * non-Visual view modes try to load an editor control by reflection, and any failure there falls
 * back to a plain FilterControl. The reflective loader picks one of two type names from a global
 * Windows Forms setting and matches a constructor to the given parameter types.
 */
using System;
using DevExpress.Data;
using DevExpress.Data.Utils;
using DevExpress.Data.Internal;
using System.Reflection;
using System.Linq;

namespace DevExpress.XtraEditors {
    public class FilterControlOptions {
        /// <summary>
        /// Public, static and mutable, so changing its properties affects every later call that
        /// passes null options.
        /// </summary>
        public static FilterControlOptions DefaultFilterControlOptions = new FilterControlOptions(FilterEditorViewMode.Visual, true, true, FilterControlAllowAggregateEditing.No);
        const string filterEditorControlType = "DevExpress.XtraFilterEditor.FilterEditorControl";
        const string advancedFilterEditorControlType = "DevExpress.DataAccess.UI.FilterEditorControl";

        public static IFilterControl CreateFilterControl(FilterControlOptions options = null) {
            return CreateFilterControlCore(options ?? DefaultFilterControlOptions);
        }
        public static IFilterControl CreateFilterEditorControl() {
            if(!WindowsFormsSettings.GetUseAdvancedFilterEditorControl())
                return CreateFilterControl(DXAssemblies.RichEdit, filterEditorControlType);
            return CreateFilterControl(DXAssemblies.DataAccessUI, advancedFilterEditorControlType);
        }
        /// <summary>
        /// Only the advanced editor gets the factory; the other path ignores it.
        /// </summary>
        public static IFilterControl CreateFilterEditorControl(Func<FilterControl> createFilterControl) {
            if(!WindowsFormsSettings.GetUseAdvancedFilterEditorControl())
                return CreateFilterControl(DXAssemblies.RichEdit, filterEditorControlType);
            return CreateFilterControl(DXAssemblies.DataAccessUI, advancedFilterEditorControlType, GetCreateParams(createFilterControl));
        }

        static Tuple<Type, object>[] GetCreateParams(Func<FilterControl> createFilterControl) {
            // One (type, value) pair makes the constructor lookup match a signature taking a
            // single Func<FilterControl>.
            return new Tuple<Type, object>[] { new Tuple<Type, object>(typeof(Func<FilterControl>), createFilterControl) };
        }

        static IFilterControl CreateFilterControl(Assembly assembly, string controlTypeName, Tuple<Type, object>[] parameters = null) {
            try {
                var type = SafeTypeResolver.GetKnownType(assembly, controlTypeName);
                if(type != null) {
                    // With no parameters this looks up the parameterless constructor; otherwise
                    // the types come from Item1 in order, so one pair gives
                    // [typeof(Func<FilterControl>)].
                    var typesArray = parameters == null ? Type.EmptyTypes : parameters.Select<Tuple<Type, object>, Type>(t => t.Item1).ToArray<Type>();
                    var constructor = type.GetConstructor(typesArray);
                    if(constructor != null)
                        return constructor.Invoke(parameters != null ? parameters.Select<Tuple<Type, object>, object>(t => t.Item2).ToArray<object>() : null) as IFilterControl;
                }
                return null;
            } catch {
                return null;
            }
        }
        public FilterControlOptions(FilterEditorViewMode viewMode, bool showOperandTypeIcon, bool useMenuForOperandsAndOperators, FilterControlAllowAggregateEditing allowAggregateEditing) {
            this.ViewMode = viewMode;
            this.ShowOperandTypeIcon = showOperandTypeIcon;
            this.UseMenuForOperandsAndOperators = useMenuForOperandsAndOperators;
            this.AllowAggregateEditing = allowAggregateEditing;
        }
        public FilterEditorViewMode ViewMode { get; set; }
        public bool ShowOperandTypeIcon { get; set; }
        public bool UseMenuForOperandsAndOperators { get; set; }
        public FilterControlAllowAggregateEditing AllowAggregateEditing { get; set; }
        public IDataColumnInfo Context { get; set; }
        static IFilterControl CreateFilterControlCore(FilterControlOptions fcOptions) {
            IFilterControl filterControl = null;
            // Null options or Visual mode skip reflection entirely.
            if(fcOptions != null && fcOptions.ViewMode != FilterEditorViewMode.Visual) {
                filterControl = CreateFilterEditorControl();
            }
            if(filterControl != null) {
                // The view mode is applied only to a reflectively created control.
                filterControl.SetViewMode(fcOptions.ViewMode);
            } else {
                filterControl = new FilterControl();
            }
            if(fcOptions != null) {
                filterControl.ShowOperandTypeIcon = fcOptions.ShowOperandTypeIcon;
                filterControl.UseMenuForOperandsAndOperators = fcOptions.UseMenuForOperandsAndOperators;
                filterControl.AllowAggregateEditing = fcOptions.AllowAggregateEditing;
                var ownerControl = filterControl as IFilterControlOwner;
                // An owner such as an editor wrapper supplies its inner FilterControl; if neither
                // cast works, the context is left unset.
                var fc = filterControl as FilterControl ?? ownerControl?.FilterControl;
                if(fc != null)
                    fc.ExpressionContext = fcOptions.Context;
            }
            return filterControl;
        }
    }
}
