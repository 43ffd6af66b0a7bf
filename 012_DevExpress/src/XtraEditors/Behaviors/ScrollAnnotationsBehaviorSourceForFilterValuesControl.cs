/*
 * Supplies scroll annotations for a FilterValuesControl, reporting the checked and selected item
 * positions as sorted index lists. It extends the list box annotation source and also listens to
 * the control's check events, so that check changes raise an AllChecked data change. Annotations
 * apply only when the vertical scroll bar is visible and the filter options allow them.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Filtering;
using DevExpress.XtraEditors.Filtering.Controls;

namespace DevExpress.XtraEditors.Behaviors {
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
    [System.ComponentModel.BrowsableAttribute(false)]
    sealed class ScrollAnnotationsBehaviorSourceForFilterValuesControl : ScrollAnnotationsBehaviorSourceForListBox<FilterValuesControl> {
        /// <summary>
        /// Used by Attach when no type is given.
        /// </summary>
        const ScrollAnnotationType DefaultScrollAnnotations = ScrollAnnotationType.AllChecked | ScrollAnnotationType.Selected;

        public static void Register() {
            BehaviorManager.Register<FilterValuesControl, ScrollAnnotationsBehavior, ScrollAnnotationsBehaviorSourceForFilterValuesControl>((source) => { return new ScrollAnnotationsBehaviorSourceForFilterValuesControl(source); });
        }

        public static void Attach(FilterValuesControl source, ScrollAnnotationType type = DefaultScrollAnnotations) {
            if(source == null)
                return;
            // The empty lambda leaves the behavior's properties unchanged, while the source type
            // and annotation type are passed explicitly.
            BehaviorManager.Default.Attach<ScrollAnnotationsBehavior>(source, (x) => { }, typeof(ScrollAnnotationsBehaviorSourceForFilterValuesControl), type);
        }

        public static bool EnsureScrollAnnotationsVisibility(ScrollTouchBase scroll) {
            if(scroll == null || !scroll.ActualVisible)
                return false;
            bool drawInRect = scroll.DrawMode == ScrollBarDrawMode.PopupWindow;
            // An explicit ShowScrollAnnotations setting wins. When it is null, annotations appear
            // unless the bar is drawn in a popup window, so a null setting with PopupWindow mode
            // gives false.
            return ExcelFilterOptions.Default.ShowScrollAnnotations ?? !drawInRect;
        }

        public ScrollAnnotationsBehaviorSourceForFilterValuesControl(FilterValuesControl source) : base(source) { }

        protected sealed override bool EnsureScrollAnnotations() {
            return source.ScrollInfo != null && EnsureScrollAnnotationsVisibility(source.ScrollInfo.VScroll);
        }

        /// <summary>
        /// Answers only for a single flag: a combined value such as AllChecked | Selected matches
        /// neither branch and returns false.
        /// </summary>
        protected sealed override bool HasData(ScrollAnnotationType type) {
            if(type == ScrollAnnotationType.AllChecked)
                return source.CheckedIndices.Count > 0;
            if(type == ScrollAnnotationType.Selected)
                return source.SelectedIndices.Count > 0;
            return false;
        }

        protected sealed override IEnumerable<int> GetData(ScrollAnnotationType type) {
            if(type == ScrollAnnotationType.AllChecked)
                return source.CheckedIndices.OrderBy(x => x);
            if(type == ScrollAnnotationType.Selected)
                return source.SelectedIndices.OrderBy(x => x);
            return null;
        }

        protected sealed override void SubscribeSourceEvents() {
            base.SubscribeSourceEvents();
            source.ItemCheck += OnChecksDataChanged;
            source.ResetItemsCheck += OnChecksDataChanged;
        }

        /// <summary>
        /// Detaches in the reverse order of SubscribeSourceEvents, removing this class's handlers
        /// before the base ones.
        /// </summary>
        protected sealed override void UnsubscribeSourceEvents() {
            source.ResetItemsCheck -= OnChecksDataChanged;
            source.ItemCheck -= OnChecksDataChanged;
            base.UnsubscribeSourceEvents();
        }

        void OnChecksDataChanged(object sender, EventArgs e) {
            if(source != null)
                RaiseDataChanged(ScrollAnnotationType.AllChecked, null);
        }

        /// <summary>
        /// Hides the list box base's filter and reuses the checked list box source's filter
        /// instead.
        /// </summary>
        public static new IBehaviorPropertiesFilter DefaultFilter { get { return ScrollAnnotationsBehaviorSourceForCheckedListBox.DefaultFilter; } }
    }
}
