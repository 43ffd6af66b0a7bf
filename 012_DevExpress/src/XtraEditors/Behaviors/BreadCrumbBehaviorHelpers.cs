/*
 * Provides a base for bread crumb behavior sources, plus the arguments passed when item contents
 * are customized. The behavior calls the explicit interface members, and they forward to protected
 * abstract hooks that a derived source implements. SetEvents must run first, because it stores the
 * three callbacks that RaiseCustomItemContents, RaiseCollectionChanged and GetBreadCrumbNode
 * invoke without a null check. Dispose runs the cleanup once and clears the owner and those
 * callbacks.
 */
using DevExpress.Utils.Base;
using DevExpress.Utils.Behaviors;
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Behaviors
{
    using DevExpress.Utils.Behaviors;
    using DevExpress.XtraEditors;
	/// <summary>
	/// Carries the bread crumb node whose contents are being customized and the object it came
	/// from.
	/// </summary>
	public class CustomItemContentsEventArgs : EventArgs
    {
        /// <summary>
        /// Overwrites both properties and returns the same instance, so one object can be refilled
        /// for each raise instead of allocating a new one.
        /// </summary>
        internal CustomItemContentsEventArgs Initialize(BreadCrumbNode item, object source) {
            Item = item;
            Source = source;
            return this;
        }
        public CustomItemContentsEventArgs(BreadCrumbNode item, object source) {
            Item = item;
            Source = source;
        }
        public BreadCrumbNode Item { get; private set; }
        public object Source { get; private set; }
    }
	public abstract class BreadCrumbBehaviorSourceBase<T> : IBreadCrumbBehaviorSource, IBehaviorSource, IDisposable
	{
		T owner;
		Action<CustomItemContentsEventArgs> raiseCustomItemContents;
		Func<object[], bool, BreadCrumbNode> getBreadCrumbNode;
		Func<object[], CollectionChangeAction, BreadCrumbNode> collectionChanged;
		public BreadCrumbBehaviorSourceBase(T owner) {
			this.owner = owner;
		}
		public T Owner { get { return owner;} }
        /// <summary>
        /// Returns the single shared args instance refilled with new values, so a handler that
        /// keeps the object sees it change on the next raise. Derived classes can override this to
        /// hand out a separate object.
        /// </summary>
        protected virtual CustomItemContentsEventArgs GetCustomItemContentsEventArgs(BreadCrumbNode item, object source) {
            return e.Initialize(item, source);
        }
        /// <summary>
        /// Created with a null item and source, and reused by every raise from this source.
        /// </summary>
        CustomItemContentsEventArgs e = new CustomItemContentsEventArgs(null, null);
		protected void RaiseCustomItemContents(CustomItemContentsEventArgs e) { raiseCustomItemContents(e); }
		protected void RaiseCustomItemContents(BreadCrumbNode item, object source) { RaiseCustomItemContents(GetCustomItemContentsEventArgs(item, source)); }
		protected abstract void SetProperties(IBreadCrumbBehaviorProperties properties);
		protected abstract void UpdateNodes(BreadCrumbEdit breadCrumb);
		protected abstract void LoadNodes(BreadCrumbEdit breadCrumb);
		protected abstract void DeferredLoadChildNodes(BreadCrumbNode node);
		protected abstract void NewNodeAdding(BreadCrumbNewNodeAddingEventArgs e);
		protected abstract void ValidatePath(BreadCrumbValidatePathEventArgs e, string[] path);
		protected abstract void FocusNodeChanged(BreadCrumbSelectedNodeChangedEventArgs e);

        #region IDisposable Members
		/// <summary>
		/// Guards the cleanup so that repeated Dispose calls run OnDisposeCore only once.
		/// </summary>
		bool isDisposeCore = false;
        void IDisposable.Dispose() {
			if(isDisposeCore)
				return;
			isDisposeCore = true;
            OnDisposeCore();
        }
        /// <summary>
        /// Overrides that release their own state should call this base, so the owner and the
        /// callbacks are still cleared.
        /// </summary>
        protected virtual void OnDisposeCore() {
			owner = default(T);
			getBreadCrumbNode = null;
			raiseCustomItemContents = null;
			collectionChanged = null;
		}
		#endregion
		#region IBreadCrumbBehaviorSource Members

		void IBreadCrumbBehaviorSource.SetProperties(IBreadCrumbBehaviorProperties properties) {
			SetProperties(properties);
		}
		void IBreadCrumbBehaviorSource.SetEvents(Action<CustomItemContentsEventArgs> raiseCustomItemContents, Func<object[], bool, BreadCrumbNode> getBreadCrumbNode, Func<object[], CollectionChangeAction, BreadCrumbNode> collectionChanged) {
			this.raiseCustomItemContents = raiseCustomItemContents;
			this.getBreadCrumbNode = getBreadCrumbNode;
			this.collectionChanged = collectionChanged;
		}
		void IBreadCrumbBehaviorSource.UpdateNodes(BreadCrumbEdit breadCrumb) {
			UpdateNodes(breadCrumb);
		}
		void IBreadCrumbBehaviorSource.LoadNodes(BreadCrumbEdit breadCrumb) {
			LoadNodes(breadCrumb);
		}
		void IBreadCrumbBehaviorSource.DeferredLoadChildNodes(BreadCrumbNode node) {
			DeferredLoadChildNodes(node);
		}


		void IBreadCrumbBehaviorSource.NewNodeAdding(BreadCrumbNewNodeAddingEventArgs e) {
			NewNodeAdding(e);
		}
		/// <summary>
		/// Splits the typed path with the editor's PathSeparator before handing the parts to the
		/// derived check. The sender must be a BreadCrumbEdit, or the cast throws
		/// InvalidCastException.
		/// </summary>
		void IBreadCrumbBehaviorSource.ValidatePath(object sender, BreadCrumbValidatePathEventArgs e) {
			ValidatePath(e, BreadCrumbNode.Split(e.Path, ((BreadCrumbEdit)sender).Properties.PathSeparator));
		}
		void IBreadCrumbBehaviorSource.FocusNodeChanged(BreadCrumbSelectedNodeChangedEventArgs e) {
			FocusNodeChanged(e);
		}
		EventHandler reloaded;
		EventHandler focusChanged;
		EventHandler updated;

		event EventHandler IBreadCrumbBehaviorSource.Reloaded {
			add { reloaded += value; }
			remove { reloaded -= value; }
		}
		event EventHandler IBreadCrumbBehaviorSource.FocusChanged {
			add { focusChanged += value; }
			remove { focusChanged -= value; }
		}
		event EventHandler IBreadCrumbBehaviorSource.Updated {
			add { updated += value; }
			remove { updated -= value; }
		}
        protected void RaiseUpdated() {
            if (updated != null) updated(this, EventArgs.Empty);
        }
		/// <summary>
		/// Updated and Reloaded pass this source as sender, but this event passes the focused node
		/// instead.
		/// </summary>
		protected void RaiseFocusChanged(BreadCrumbNode node) {
			if(focusChanged != null)
				focusChanged(node, EventArgs.Empty);
		}
		protected void RaiseReloaded() {
			if(reloaded != null)
				reloaded(this, EventArgs.Empty);
		}
		/// <summary>
		/// Forwards to the callback stored by SetEvents and returns the node it produces for the
		/// changed path.
		/// </summary>
		protected BreadCrumbNode RaiseCollectionChanged(object[] path, CollectionChangeAction action) {
			return collectionChanged(path, action);
		}
		protected BreadCrumbNode GetBreadCrumbNode(object[] path, bool forceNodePopulate) {
			return getBreadCrumbNode(path, forceNodePopulate);
		}
		#endregion
	}
}
