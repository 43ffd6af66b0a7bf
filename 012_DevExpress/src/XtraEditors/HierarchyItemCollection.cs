/*
 * Exposes the combo box's item list filtered to hierarchy items whose Visible flag is set. Items
 * that don't implement IHierarchyItem are dropped by the filter.
 */
using System;
using System.Collections.Generic;
using DevExpress.Data;
using System.Collections;
using DevExpress.Data.Filtering;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;
using System.Linq;

namespace DevExpress.XtraEditors {
    class HierarchyItemCollection : ComboBoxItemCollection {
        public HierarchyItemCollection(XtraEditors.Repository.RepositoryItemComboBox properties) : base(properties) { }
        public IEnumerable<IHierarchyItem> VisibleItems { get { return this.OfType<IHierarchyItem>().Where(item => item.Visible); } }
        /// <summary>
        /// Re-enumerates and filters the whole collection on every read, since no total is cached.
        /// </summary>
        public int VisibleCount { get { return VisibleItems.Count(); } }
    }
}
