/*
 * Event-argument classes that carry data from the breadcrumb editor to its event handlers,
 * covering path and node changes, clicks, child-node queries, path validation, menus, drop-downs
 * and editing. The raiser builds each instance through its constructor, and most values are
 * read-only after that. A few members (Handled, ValidationResult, Cancel) are writable so that a
 * handler can pass a decision back to the code that raised the event.
 */
using System;
using DevExpress.Utils.Menu;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
	public class BreadCrumbPathChangedEventArgs : EventArgs {
		private string path;

		public BreadCrumbPathChangedEventArgs(string path) {
			this.path = path;
		}

		public string Path {
			get { return path; }
		}
	}
	public class BreadCrumbNodeClickEventArgs : EventArgs {
		private BreadCrumbNode node;
		public BreadCrumbNodeClickEventArgs(BreadCrumbNode node) {
			this.node = node;
		}
		public BreadCrumbNode Node { get { return node; } }
		/// <summary>
		/// Writable so a handler can report back to the raiser; it starts as false.
		/// </summary>
		public bool Handled { get; set; }
	}
	public class BreadCrumbNodeChangedEventArgs : EventArgs {
		BreadCrumbNode node;
		BreadCrumbNode oldNode;
		BreadCrumbNodeChangeType changeType;
		/// <summary>
		/// The shorter constructors chain to the three-argument one, passing null for any node they
		/// don't take.
		/// </summary>
		public BreadCrumbNodeChangedEventArgs(BreadCrumbNodeChangeType changeType)
			: this(changeType, null) { }
		public BreadCrumbNodeChangedEventArgs(BreadCrumbNodeChangeType changeType, BreadCrumbNode node)
			: this(changeType, node, null) { }
		public BreadCrumbNodeChangedEventArgs(BreadCrumbNodeChangeType changeType, BreadCrumbNode node, BreadCrumbNode oldNode) {
			this.node = node;
			this.oldNode = oldNode;
			this.changeType = changeType;
		}
		public BreadCrumbNodeChangeType ChangeType { get { return changeType; } }
		public BreadCrumbNode Node { get { return node; } }
		public BreadCrumbNode OldNode { get { return oldNode; } }
	}
	public class BreadCrumbSelectedNodeChangedEventArgs : EventArgs {
		BreadCrumbNode oldNode;
		BreadCrumbNode newNode;
		public BreadCrumbSelectedNodeChangedEventArgs(BreadCrumbNode oldNode, BreadCrumbNode newNode) {
			this.oldNode = oldNode;
			this.newNode = newNode;
		}
		public BreadCrumbNode OldNode { get { return oldNode; } }
		public BreadCrumbNode NewNode { get { return newNode; } }
	}
	public class BreadCrumbQueryChildNodesEventArgs : EventArgs {
		BreadCrumbNode node;
		RepositoryItemBreadCrumbEdit properties;
		public BreadCrumbQueryChildNodesEventArgs(BreadCrumbNode node, RepositoryItemBreadCrumbEdit properties) {
			this.node = node;
			this.properties = properties;
		}
		public BreadCrumbNode Node { get { return node; } }
		public RepositoryItemBreadCrumbEdit Properties { get { return properties; } }
	}
	public class BreadCrumbValidatePathEventArgs : EventArgs {
		string path;
		RepositoryItemBreadCrumbEdit properties;
		BreadCrumbValidatePathResult validationResult;
		public BreadCrumbValidatePathEventArgs(string path, RepositoryItemBreadCrumbEdit properties) {
			this.path = path;
			this.properties = properties;
			// The default is Cancel, so a handler that never sets ValidationResult leaves the path
			// rejected-by-default result in place.
			this.validationResult = BreadCrumbValidatePathResult.Cancel;
		}

		public string Path { get { return path; } }
		public RepositoryItemBreadCrumbEdit Properties { get { return properties; } }
		public BreadCrumbValidatePathResult ValidationResult { get{ return validationResult; } set{ validationResult = value; } }
	}
	public class BreadCrumbPathRejectedEventArgs : EventArgs {
		string path;
		public BreadCrumbPathRejectedEventArgs(string path) {
			this.path = path;
		}
		public string Path { get { return path; } }
	}
	public class BreadCrumbNewNodeAddingEventArgs : EventArgs {
		string value;
		BreadCrumbNode node;
		/// <summary>
		/// The parameter order is value and then node, while the fields are assigned in the
		/// opposite order.
		/// </summary>
		public BreadCrumbNewNodeAddingEventArgs(string value, BreadCrumbNode node) {
			this.node = node;
			this.value = value;
		}
		public string Value { get { return value; } }
		public BreadCrumbNode Node { get { return node; } }
	}
	public class BreadCrumbShowUserActionMenuEventArgs : EventArgs {
		private bool cancel;
		private DXPopupMenu popupMenu;
		public BreadCrumbShowUserActionMenuEventArgs(DXPopupMenu popupMenu) {
			this.popupMenu = popupMenu;
			// Starts as false; a handler sets it to true to ask the raiser not to proceed with the
			// menu.
			this.cancel = false;
		}
		public DXPopupMenu PopupMenu { get { return popupMenu; } }
		public bool Cancel { get { return cancel; } set { cancel = value; } }
	}
	public class BreadCrumbShownNodeDropDownEventArgs : EventArgs {
		private BreadCrumbNode node;
		public BreadCrumbShownNodeDropDownEventArgs(BreadCrumbNode node) {
			this.node = node;
		}
		public BreadCrumbNode Node { get { return node; } }
	}
	public class BreadCrumbHiddenNodeDropDownEventArgs : EventArgs {
		private BreadCrumbNode node;
		public BreadCrumbHiddenNodeDropDownEventArgs(BreadCrumbNode node) {
			this.node = node;
		}
		public BreadCrumbNode Node { get { return node; } }
	}
	public class BreadCrumbBeginEditEventArgs : EventArgs {
		/// <summary>
		/// The class carries no data, so one shared instance can be passed on every raise instead
		/// of allocating a new one each time.
		/// </summary>
		internal static readonly BreadCrumbBeginEditEventArgs Empty = new BreadCrumbBeginEditEventArgs();
		public BreadCrumbBeginEditEventArgs() { }
	}
	public class BreadCrumbEndEditEventArgs : EventArgs {
		/// <summary>
		/// Shared instance reused on every raise, in the same way as
		/// BreadCrumbBeginEditEventArgs.Empty.
		/// </summary>
		internal static readonly BreadCrumbEndEditEventArgs Empty = new BreadCrumbEndEditEventArgs();
		public BreadCrumbEndEditEventArgs() { }
	}
}
