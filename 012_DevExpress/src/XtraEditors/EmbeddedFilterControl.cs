/*
 * Provides a filter control whose criteria display style is fixed when it is constructed, and a
 * popup menu for filter-control commands that finds, hides or removes its items. The menu items
 * can be keyed by clause type, group type, aggregate, function operator, custom function name,
 * bound column or localized string id. The control records whether the most recent node
 * initialization was for a new node, and uses that flag when it becomes visible directly on its
 * form. Each menu operation delegates to DXPopupMenuHelper. Lookups by string id retry with a
 * tag-text match, and lookups by function operator first try to map the operator to a clause type.
 */
using System;
using System.ComponentModel;
using DevExpress.Data.Filtering;
using DevExpress.XtraEditors.Filtering;

namespace DevExpress.XtraEditors
{
    [ToolboxItem(false)]
    public class EmbeddedFilterControl : FilterControl
    {
        /// <summary>
        /// Display style handed to the base through GetClientFilterCriteriaDisplayStyle; it cannot
        /// change after construction.
        /// </summary>
        readonly FilterCriteriaDisplayStyle style;
        /// <summary>
        /// Set by RaiseInitNode from the last node initialized, so a later non-new node clears it
        /// again before the control is shown.
        /// </summary>
        bool shouldRaiseEvent;

        public EmbeddedFilterControl(FilterCriteriaDisplayStyle style)
        {
            this.style = style;
        }

        protected override FilterCriteriaDisplayStyle GetClientFilterCriteriaDisplayStyle()
        {
            return style;
        }

        protected override void OnVisibleChanged(EventArgs e)
        {
            base.OnVisibleChanged(e);
            // The tree is rebuilt only when the control's direct parent is its own form and the
            // last initialized node was new; a control nested inside another container never takes
            // this path.
            if (Visible && FindForm() == Parent && shouldRaiseEvent)
            {
                Model.CreateTree(null);
            }
        }

        protected internal override void RaiseInitNode(InitNodeEventArgs e)
        {
            base.RaiseInitNode(e);
            // Overwritten on every call instead of accumulated.
            shouldRaiseEvent = e.IsNewNode;
        }
    }

    /// <summary>
    /// Every overload in each Find/Hide/Remove group takes a different key kind and forwards this
    /// menu to DXPopupMenuHelper. Find returns the item or null, and Hide and Remove return whether
    /// they acted.
    /// </summary>
    public class FilterControlMenu : DevExpress.Utils.Menu.DXPopupMenu
    {
        public virtual DevExpress.Utils.Menu.DXMenuItem Find(DevExpress.Data.Filtering.Helpers.ClauseType type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Find(this, type);
        }
        public virtual bool Hide(DevExpress.Data.Filtering.Helpers.ClauseType type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Hide(this, type);
        }
        public virtual bool Remove(DevExpress.Data.Filtering.Helpers.ClauseType type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Remove(this, type);
        }

        public virtual DevExpress.Utils.Menu.DXMenuItem Find(DevExpress.XtraEditors.Controls.StringId id)
        {
            var item = DevExpress.Utils.Menu.DXPopupMenuHelper.Find(this, id);
            // Falls back to matching function items whose display text equals the active localized
            // string for the id, for items tagged with a function item instead of the id itself.
            return item ?? DevExpress.Utils.Menu.DXPopupMenuHelper.Find(this, id, tag => TagsEqual(tag, id));
        }
        public virtual bool Hide(DevExpress.XtraEditors.Controls.StringId id)
        {
            bool result = DevExpress.Utils.Menu.DXPopupMenuHelper.Hide(this, id);
            // The predicate pass runs only when hiding by the id itself reports false, so a
            // success from the first pass is returned unchanged.
            return !result ? DevExpress.Utils.Menu.DXPopupMenuHelper.Hide(this, id, tag => TagsEqual(tag, id)) : result;
        }
        public virtual bool Remove(DevExpress.XtraEditors.Controls.StringId id)
        {
            bool result = DevExpress.Utils.Menu.DXPopupMenuHelper.Remove(this, id);
            return !result ? DevExpress.Utils.Menu.DXPopupMenuHelper.Remove(this, id, tag => TagsEqual(tag, id)) : result;
        }
        bool TagsEqual(object tag, DevExpress.XtraEditors.Controls.StringId id)
        {
            // Any tag that is not a FunctionTreeSelectableItem, including null, never matches.
            var func = tag as DevExpress.XtraEditors.Filtering.FilterControlViewInfo.FunctionTreeSelectableItem;
            return func != null && func.Text == DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(id);
        }

        public virtual DevExpress.Utils.Menu.DXMenuItem Find(DevExpress.Data.Filtering.FunctionOperatorType operatorType)
        {
            DevExpress.Data.Filtering.Helpers.ClauseType clauseType;
            // Operators that have a clause-type equivalent are resolved through the ClauseType
            // overload; only the others are looked up by the operator value itself. Hide and
            // Remove below use the same split.
            if (DevExpress.Data.Filtering.Helpers.FilterControlHelpers.TryGetClauseTypeByFunctionOperatorType(operatorType, out clauseType))
                return Find(clauseType);
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Find(this, operatorType);
        }
        public virtual bool Hide(DevExpress.Data.Filtering.FunctionOperatorType operatorType)
        {
            DevExpress.Data.Filtering.Helpers.ClauseType clauseType;
            if (DevExpress.Data.Filtering.Helpers.FilterControlHelpers.TryGetClauseTypeByFunctionOperatorType(operatorType, out clauseType))
                return Hide(clauseType);
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Hide(this, operatorType);
        }
        public virtual bool Remove(DevExpress.Data.Filtering.FunctionOperatorType operatorType)
        {
            DevExpress.Data.Filtering.Helpers.ClauseType clauseType;
            if (DevExpress.Data.Filtering.Helpers.FilterControlHelpers.TryGetClauseTypeByFunctionOperatorType(operatorType, out clauseType))
                return Remove(clauseType);
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Remove(this, operatorType);
        }

        public virtual DevExpress.Utils.Menu.DXMenuItem Find(string customFunctionName)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Find(this, customFunctionName);
        }
        public virtual bool Hide(string customFunctionName)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Hide(this, customFunctionName);
        }
        public virtual bool Remove(string customFunctionName)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Remove(this, customFunctionName);
        }

        public virtual DevExpress.Utils.Menu.DXMenuItem Find(DevExpress.Data.Filtering.Helpers.GroupType type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Find(this, type);
        }
        public virtual bool Hide(DevExpress.Data.Filtering.Helpers.GroupType type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Hide(this, type);
        }
        public virtual bool Remove(DevExpress.Data.Filtering.Helpers.GroupType type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Remove(this, type);
        }

        public virtual DevExpress.Utils.Menu.DXMenuItem Find(DevExpress.Data.Filtering.Aggregate type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Find(this, type);
        }
        public virtual bool Hide(DevExpress.Data.Filtering.Aggregate type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Hide(this, type);
        }
        public virtual bool Remove(DevExpress.Data.Filtering.Aggregate type)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Remove(this, type);
        }

        public virtual DevExpress.Utils.Menu.DXMenuItem Find(DevExpress.Data.IBoundProperty filterColumn)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Find(this, filterColumn);
        }
        public virtual bool Hide(DevExpress.Data.IBoundProperty filterColumn)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Hide(this, filterColumn);
        }
        public virtual bool Remove(DevExpress.Data.IBoundProperty filterColumn)
        {
            return DevExpress.Utils.Menu.DXPopupMenuHelper.Remove(this, filterColumn);
        }
    }
}
