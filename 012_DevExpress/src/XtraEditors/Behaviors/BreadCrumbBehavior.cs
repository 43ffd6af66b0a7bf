/*
 * Binds a BreadCrumbEdit to a behavior source so that the source fills and updates the editor's
 * nodes. On attach, the behavior subscribes to the source's focus, reload and update events and to
 * the editor's node events. It then gives the source three callbacks: one raises
 * CustomItemContents, one resolves a node from a path of objects, and one adds, removes or
 * refreshes nodes; after that it loads the nodes. A path is matched one level at a time against
 * each node's Tag. The shared focusChanging counter stops selection changes from echoing between
 * the editor and the source.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.Utils.Behaviors;
namespace DevExpress.XtraEditors.Behaviors
{
	public abstract class BreadCrumbBehaviorBase<TBreadCrumbBehaviorSource, TBreadCrumbBehaviorProperties> : BehaviorWithEvents<TBreadCrumbBehaviorSource>, IBreadCrumbBehavior
		where TBreadCrumbBehaviorSource : class, IBreadCrumbBehaviorSource
		where TBreadCrumbBehaviorProperties : class, IBreadCrumbBehaviorProperties
	{
		public BreadCrumbBehaviorBase(Type dragDropBehaviorSourceType)
			: base(dragDropBehaviorSourceType)
		{
		}
		[DescriptionAttribute("")]
		public event CustomItemContentsEventHandler CustomItemContents
		{
			add { Properties.Events.CustomItemContents += value; }
			remove { Properties.Events.CustomItemContents -= value; }
		}
		[Browsable(false)]
		public TBreadCrumbBehaviorProperties Properties { get { return base.Properties as TBreadCrumbBehaviorProperties; } }
		/// <summary>
		/// Source events are subscribed and isAttached is set before the editor is bound, because
		/// binding at once calls SetEvents, SetProperties and LoadNodes on the source. When
		/// Properties.BreadCrumbControl is null, nothing is loaded and breadCrumbCore stays null.
		/// </summary>
		protected override void AttachBehaviorSource(TBreadCrumbBehaviorSource source)
		{
			isAttached = true;
			BehaviorSource.FocusChanged += OnSourceFocusChanged;
			BehaviorSource.Reloaded += OnSourceReloadedChanged;
			BehaviorSource.Updated += OnSourceUpdated;
			AttachBreadCrumb(Properties.BreadCrumbControl);
		}
		/// <summary>
		/// Undoes AttachBehaviorSource: source handlers come off first, then the editor is unbound,
		/// and isAttached is cleared last.
		/// </summary>
		protected override void DetachBehaviorSource(TBreadCrumbBehaviorSource source)
		{
			BehaviorSource.FocusChanged -= OnSourceFocusChanged;
			BehaviorSource.Reloaded -= OnSourceReloadedChanged;
			BehaviorSource.Updated -= OnSourceUpdated;
			DetachBreadCrumb();
			isAttached = false;
		}
		protected void DetachBreadCrumb()
		{
			// Does nothing when no editor is bound, so it can run before every rebind.
			if(breadCrumbCore == null)
				return;
			breadCrumbCore.Properties.NewNodeAdding -= OnNewNodeAdding;
			breadCrumbCore.Properties.ValidatePath -= OnValidatePath;
			breadCrumbCore.SelectedNodeChanged -= OnFocusNodeChanged;
			breadCrumbCore.Properties.QueryChildNodes -= OnQueryChildNodes;
			breadCrumbCore = null;
		}
		protected void AttachBreadCrumb(BreadCrumbEdit breadCrumb)
		{
			if(breadCrumb == null)
				return;
			breadCrumb.Properties.NewNodeAdding += OnNewNodeAdding;
			breadCrumb.Properties.ValidatePath += OnValidatePath;
			breadCrumb.SelectedNodeChanged += OnFocusNodeChanged;
			breadCrumb.Properties.QueryChildNodes += OnQueryChildNodes;
			// breadCrumbCore is set before SetEvents and LoadNodes because the path and collection
			// callbacks handed to the source read breadCrumbCore.
			breadCrumbCore = breadCrumb;
			BehaviorSource.SetEvents(RaiseCustomItemContents, GetBreadCrumbNode, CollectionChanged);
			BehaviorSource.SetProperties(Properties);
			BehaviorSource.LoadNodes(breadCrumb);
		}
		/// <summary>
		/// Changes made before attach are ignored. Afterwards the current properties are pushed to
		/// the source first, so that UpdateNodes sees new DisplayMember or ValueMember values. A
		/// new BreadCrumbControl unbinds the old editor, then binds and reloads the new one.
		/// </summary>
		protected override void OnPropertyChanged(string propertyName)
		{
			base.OnPropertyChanged(propertyName);
			if(!isAttached)
				return;
			BehaviorSource.SetProperties(Properties);
			if(propertyName == "DisplayMember" || propertyName == "ValueMember")
				BehaviorSource.UpdateNodes(breadCrumbCore);
			if(propertyName == "BreadCrumbControl") {
				DetachBreadCrumb();
				AttachBreadCrumb(Properties.BreadCrumbControl);
			}
		}
		void OnSourceUpdated(object sender, EventArgs e)
		{
			if(!isAttached)
				return;
			BehaviorSource.UpdateNodes(breadCrumbCore);
		}
		void OnSourceReloadedChanged(object sender, EventArgs e)
		{
			// A reload is skipped while the source is handling a selection change, so the nodes
			// are not rebuilt under the editor's selection, and it is also skipped when no editor
			// is bound.
			if(focusChanging > 0 || breadCrumbCore == null)
				return;
			BehaviorSource.LoadNodes(breadCrumbCore);
		}
		void OnSourceFocusChanged(object sender, EventArgs e)
		{
			// The sender itself is taken as the node to select; a sender that is not a
			// BreadCrumbNode clears the selection.
			breadCrumbCore.SelectedNode = sender as BreadCrumbNode;
		}
		void OnValidatePath(object sender, BreadCrumbValidatePathEventArgs e)
		{
			BehaviorSource.ValidatePath(sender, e);
		}
		void OnNewNodeAdding(object sender, BreadCrumbNewNodeAddingEventArgs e)
		{
			BehaviorSource.NewNodeAdding(e);
		}
		void OnFocusNodeChanged(object sender, BreadCrumbSelectedNodeChangedEventArgs e)
		{
			// Re-entry guard: if the source's handling changes the editor selection again, that
			// nested event is dropped rather than sent back to the source.
			if(focusChanging > 0)
				return;
			focusChanging++;
			BehaviorSource.FocusNodeChanged(e);
			focusChanging--;
		}
		int focusChanging;
		/// <summary>
		/// Walks the path level by level: path[0] is looked up among the root nodes and each later
		/// element among the previous node's children. For example, {a, b} finds the root tagged a,
		/// then a's child tagged b. With forceNodePopulate set, on-demand children are raised
		/// before they are searched. Otherwise a node whose on-demand children have not been loaded
		/// yet ends the walk with null. A null or empty path, or an element that is not found,
		/// yields null.
		/// </summary>
		BreadCrumbNode GetBreadCrumbNode(object[] path, bool forceNodePopulate)
		{
			if(path == null || path.Length == 0)
				return null;
			BreadCrumbNode node = GetBreadCrumbNode(breadCrumbCore.Properties.Nodes, path[0]);
			for (int i = 1; i < path.Length; i++) {
				if(node == null)
					return node;
				if(forceNodePopulate)
					node.EnsureRaiseNodePopulate();
				else if(!node.populatedOnDemand && node.PopulateOnDemand)
					return null;
				node = GetBreadCrumbNode(node.ChildNodes, path[i]);
			}
			return node;
		}
		BreadCrumbNode GetBreadCrumbNode(BreadCrumbNodeCollection collection, object _obj)
		{
			// Linear scan; the first node whose Tag == _obj wins.
			for (int i = 0; i < collection.Count; i++) {
				var node = collection[i];
				if(node.Tag == _obj)
					return node;
			}
			return null;
		}
		/// <summary>
		/// Add appends a new, empty, on-demand node to the collection at the path (the root for an
		/// empty path) and returns it for the source to fill; it returns null when that collection
		/// can't be reached. Remove takes the node out of its parent's children, or out of the
		/// roots when it has no parent. Refresh clears the roots for an empty path, or otherwise
		/// the children of the node at the path. Remove and Refresh never force population, and
		/// they, like any other action, return null.
		/// </summary>
		BreadCrumbNode CollectionChanged(object[] path, CollectionChangeAction action)
		{
			switch (action) {
				case CollectionChangeAction.Add: {
						var coll = GetBreadCrumbNodeCollection(path);
						if(coll == null)
							return null;
						var result = new BreadCrumbNode();
						result.PopulateOnDemand = true;
						coll.BeginUpdate();
						coll.Add(result);
						coll.EndUpdate(false);
						return result;
					}
				case CollectionChangeAction.Remove: {
						BreadCrumbNode node = GetBreadCrumbNode(path, false);
						if(node != null) {
							if(node.Parent != null)
								node.Parent.ChildNodes.Remove(node);
							else
								breadCrumbCore.Properties.Nodes.Remove(node);
						}
						return null;
					}
				case CollectionChangeAction.Refresh: {
						if(path.Length == 0)
							breadCrumbCore.Properties.Nodes.Clear();
						else {
							var node = GetBreadCrumbNode(path, false);
							if(node != null)
								node.ChildNodes.Clear();
						}
						return null;
					}
			}
			return null;
		}
		/// <summary>
		/// Returns the child collection of the last path element, for example a.ChildNodes for {a}.
		/// It returns null when an element is missing or when an on-demand node on the way has not
		/// been populated yet, so Add never inserts into children that have not been loaded.
		/// </summary>
		BreadCrumbNodeCollection GetBreadCrumbNodeCollection(object[] path)
		{
			if(path == null || path.Length == 0)
				return breadCrumbCore.Properties.Nodes;
			BreadCrumbNodeCollection coll = breadCrumbCore.Properties.Nodes;
			for (int i = 0; i < path.Length; i++) {
				if(coll == null)
					return coll;
				coll = GetBreadCrumbNodeCollection(coll, path[i]);
			}
			return coll;
		}
		BreadCrumbNodeCollection GetBreadCrumbNodeCollection(BreadCrumbNodeCollection collection, object _obj)
		{
			for (int i = 0; i < collection.Count; i++) {
				var node = collection[i];
				if(node.Tag == _obj) {
					if (node.PopulateOnDemand && !node.populatedOnDemand)
						return null;
					return node.ChildNodes;
				}
			}
			return null;
		}
		void RaiseCustomItemContents(CustomItemContentsEventArgs e)
		{
			Properties.Events.RaiseCustomItemContents(e);
		}
		BreadCrumbEdit breadCrumbCore;
		/// <summary>
		/// The editor asks for children on demand; the source is given the node to fill.
		/// </summary>
		void OnQueryChildNodes(object sender, BreadCrumbQueryChildNodesEventArgs e)
		{
			BehaviorSource.DeferredLoadChildNodes(e.Node);
		}
		bool isAttached;
		IBreadCrumbBehaviorProperties IBreadCrumbBehavior.Properties { get { return Properties; } }
	}
	public sealed class BreadCrumbBehavior : BreadCrumbBehaviorBase<IBreadCrumbBehaviorSource, BreadCrumbBehaviorProperties>
	{
		public BreadCrumbBehavior(Type breadCrumbBehaviorType, BreadCrumbEdit breadCrumb = null, string displayMember = "", string valueMember = "", BreadCrumbEvents events = null)
			: base(breadCrumbBehaviorType)
		{
			// The four settings are assigned between BeginUpdate and EndUpdate. A null events
			// argument is replaced with a new BreadCrumbEvents.
			Properties.BeginUpdate();
			this.Properties.BreadCrumbControl = breadCrumb;
			this.Properties.DisplayMember = displayMember;
			this.Properties.ValueMember = valueMember;
			this.Properties.Events = events ?? new BreadCrumbEvents();
			Properties.EndUpdate();
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public static BreadCrumbBehavior Create(Type dragDropBehaviorSourceType, BreadCrumbEdit breadCrumb = null, string displayMember = "", string valueMember = "", BreadCrumbEvents events = null)
		{
			// The argument array follows the order of the constructor's optional parameters after
			// the source type.
			return (BreadCrumbBehavior)Behavior.Create(typeof(BreadCrumbBehavior), dragDropBehaviorSourceType, new object[] { breadCrumb, displayMember, valueMember, events });
		}
		BreadCrumbEdit BreadCrumb { get { return Properties.BreadCrumbControl; } }
		protected override Behavior Clone()
		{
			// The clone keeps only the source type; editor, members and events start at the
			// constructor defaults.
			return new BreadCrumbBehavior(BehaviorSourceType);
		}
		protected override BehaviorProperties CreateProperties()
		{
			return new BreadCrumbBehaviorProperties();
		}
	}
	[DesignTimeVisible(false)]
	[ToolboxItem(false)]
	public sealed class BreadCrumbEvents : Component
	{
		internal static readonly object customItemContents = new object();
		public BreadCrumbEvents() : this(null)
		{
		}
		public BreadCrumbEvents(IContainer container)
		{
			if(container != null) {
				container.Add(this);
			}
		}
		[DescriptionAttribute("")]
		[DXCategory("Events")]
		public event CustomItemContentsEventHandler CustomItemContents {
			add { Events.AddHandler(customItemContents, value); }
			remove { Events.RemoveHandler(customItemContents, value); }
		}
		internal void RaiseCustomItemContents(CustomItemContentsEventArgs args)
		{
			// The stored combined delegate is invoked with this component as sender; with no
			// handlers, nothing is called.
			CustomItemContentsEventHandler handlers = (CustomItemContentsEventHandler)Events[customItemContents];
			if(handlers != null) handlers(this, args);
		}
	}
	public class BreadCrumbBehaviorProperties : BehaviorPropertiesWithEvents, IBreadCrumbBehaviorProperties
	{
		public BreadCrumbBehaviorProperties() {
			SetDefaultValueCore("DisplayMember", "");
			SetDefaultValueCore("ValueMember", "");
		}
		[DefaultValueAttribute(null)]
		[DescriptionAttribute("")]
		[DXCategory("Behavior")]
		public BreadCrumbEdit BreadCrumbControl { get { return GetValueCore<BreadCrumbEdit>("BreadCrumbControl"); } set { SetValueCore("BreadCrumbControl", value); } }
		[DescriptionAttribute("")]
		[DefaultValueAttribute("")]
		[DXCategory("Data")]
		[System.ComponentModel.TypeConverter("System.Windows.Forms.Design.DataMemberFieldConverter, System.Design")]
		[System.ComponentModel.Editor("System.Windows.Forms.Design.DataMemberFieldEditor, System.Design", typeof(System.Drawing.Design.UITypeEditor))]
		public string DisplayMember { get { return GetValueCore<string>("DisplayMember"); } set { SetValueCore("DisplayMember", value); } }
		[DescriptionAttribute("")]
		[DefaultValueAttribute("")]
		[DXCategory("Data")]
		[System.ComponentModel.TypeConverter("System.Windows.Forms.Design.DataMemberFieldConverter, System.Design")]
		[System.ComponentModel.Editor("System.Windows.Forms.Design.DataMemberFieldEditor, System.Design", typeof(System.Drawing.Design.UITypeEditor))]
		public string ValueMember { get { return GetValueCore<string>("ValueMember"); } set { SetValueCore("ValueMember", value); } }
		[DefaultValueAttribute(null), Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public BreadCrumbEvents Events {
			get { return GetValue<BreadCrumbEvents>("Events"); }
			set { SetValueCore("Events", value); }
		}
		protected override DevExpress.Utils.Base.IBaseProperties CloneCore() {
			return new BreadCrumbBehaviorProperties();
		}
		public override System.ComponentModel.IComponent GetEventsStorage() {
			return Events;
		}
		public override void SetEventsStorage(System.ComponentModel.IComponent eventsStorage) {
			// A storage of any other type is stored as null because of the "as" cast.
			Events = eventsStorage as BreadCrumbEvents;
		}
		public override System.ComponentModel.IComponent CreateEventsStorage() {
			return new BreadCrumbEvents();
		}
		protected override object[] GetSerializerParameters() {
			// Same order as the BreadCrumbBehavior constructor's arguments after the source type.
			return new object[] { BreadCrumbControl, DisplayMember, ValueMember, Events };
		}
	}
}
