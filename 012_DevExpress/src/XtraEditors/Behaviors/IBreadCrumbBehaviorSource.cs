/*
 * Declares a disposable behavior source that loads and updates breadcrumb nodes, takes its
 * settings and callbacks from its host, handles node adding, path validation and focus changes,
 * and raises three plain EventHandler events.
 */
using DevExpress.Utils.Behaviors;
using System;
using System.ComponentModel;
namespace DevExpress.XtraEditors.Behaviors {
    public interface IBreadCrumbBehaviorSource : IBehaviorSource, IDisposable {
        event EventHandler FocusChanged;
        event EventHandler Reloaded;
        event EventHandler Updated;
        void SetProperties(IBreadCrumbBehaviorProperties properties);
        /// <summary>
        /// The three callbacks raise CustomItemContents, build a node from an object array and a
        /// flag, and build a node for a collection change action.
        /// </summary>
        void SetEvents(Action<CustomItemContentsEventArgs> raiseCustomItemContents,
                       Func<object[], bool, BreadCrumbNode> getBreadCrumbNode,
                       Func<object[], CollectionChangeAction, BreadCrumbNode> collectionChanged);
        void UpdateNodes(BreadCrumbEdit creadCrumb);
        void LoadNodes(BreadCrumbEdit creadCrumb);
        void DeferredLoadChildNodes(BreadCrumbNode node);
        void NewNodeAdding(BreadCrumbNewNodeAddingEventArgs e);
        void ValidatePath(object sender, BreadCrumbValidatePathEventArgs e);
        void FocusNodeChanged(BreadCrumbSelectedNodeChangedEventArgs e);
    }
}
