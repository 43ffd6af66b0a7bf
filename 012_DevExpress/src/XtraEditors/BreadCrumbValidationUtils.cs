/*
 * Resolves a path string to a node in the breadcrumb tree and creates missing nodes when the
 * strategy allows it. BreadCrumbValidationUtils splits the path and walks its values alongside a
 * candidate node chain, classifying the result as match, partial match, overflow or mismatch. When
 * persistent nodes exist, it runs a second pass that includes them and picks between the two
 * results. The strategy classes act on that result by selecting the node, searching deeper,
 * raising the item's validate-path event or adding nodes. The evaluator wraps one strategy, and
 * its read-only and default variants differ only in AllowModify.
 */
using System;

namespace DevExpress.XtraEditors {

	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.Repository;
	using System.Collections.Generic;

	public class BreadCrumbValidationUtils {
		public static BreadCrumbValidationData IsMatch(BreadCrumbTreeEvaluationOptions options, string path) {
			string[] values = BreadCrumbNode.Split(path, options.PathSeparator);
			return Evaluate(options, values);
		}
		/// <summary>
		/// The first pass ignores persistent nodes. A second pass with them runs only when the
		/// collection has persistent nodes and the first pass was not a fatal mismatch.
		/// </summary>
		static BreadCrumbValidationData Evaluate(BreadCrumbTreeEvaluationOptions options, string[] values) {
			var result = Evaluate(options, values, false);
			if(!options.Nodes.HasPersistentNodes) return result;
			if(result.FatalMismatch) return result;
			var result2 = Evaluate(options, values, true);
			return CheckResult(result, result2);
		}
		/// <summary>
		/// The persistent pass loses when it fails and the plain pass did not. It also loses when
		/// both fail but only it landed on a persistent node, and when it resolves into a
		/// persistent child as a match or overflow. In every other case it wins.
		/// </summary>
		static BreadCrumbValidationData CheckResult(BreadCrumbValidationData data1, BreadCrumbValidationData data2) {
			if(data2.IsNotMatch && !data1.IsNotMatch) return data1;
			if(data2.IsNotMatch && data1.IsNotMatch && data2.HasPersistentNode && !data1.HasPersistentNode) return data1;
			if(data2.IsPersistentChild) {
				if(data2.IsMatch || data2.IsOverflow) return data1;
			}
			return data2;
		}
		static BreadCrumbValidationData Evaluate(BreadCrumbTreeEvaluationOptions options, string[] values, bool checkPersistent) {
			// When no values come back, an empty or fully persistent collection counts as a match
			// and anything else as a partial match, neither with a target node.
			if(values == null) {
				var nodes = options.Nodes;
				if(nodes.Count == 0 || nodes.ArePersistent())
					return BreadCrumbValidationData.ReturnMatch(options.StringComparison);
				return BreadCrumbValidationData.ReturnPartialMatch(options.StringComparison);
			}
			IList<BreadCrumbNode> nodeList = GetNodes(options, values, checkPersistent);
			int i = 0;
			int j = 0;
			// Values and candidate nodes are compared in lockstep, one value per node level.
			while(i < values.Length && j < nodeList.Count) {
				var node = nodeList[j];
				if(!node.IsMatch(values[i])) {
					// A mismatch on a persistent node with Index above 0 returns a bare mismatch.
					// Otherwise the mismatch carries the failing node and the values left from i.
					// For values [a,b,c] against nodes [A,B,X], it fails at X with leftover [c].
					if(node.Persistent && node.Index > 0)
						return BreadCrumbValidationData.ReturnNotMatch(options.StringComparison);
					return BreadCrumbValidationData.ReturnNotMatch(options.StringComparison, node, BreadCrumbUtils.CopyValues(values, i));
				}
				i++;
				j++;
			}
			// Both sequences used up means a match on the last node, or a match with a null node
			// when both are empty. Running out of values only gives a partial match on the last
			// compared node. Leftover values give an overflow; for values [a,b,c] against nodes
			// [A,B], the target is B with leftover [c].
			if(i == values.Length && j == nodeList.Count) {
				return BreadCrumbValidationData.ReturnMatch(options.StringComparison, (j >= 1 ? nodeList[j - 1] : null));
			} else if(i == values.Length) {
				var node = j > 0 ? nodeList[j - 1] : null;
				return BreadCrumbValidationData.ReturnPartialMatch(options.StringComparison, node);
			}
			return BreadCrumbValidationData.ReturnOverflow(options.StringComparison, (j >= 1 ? nodeList[j - 1] : null), BreadCrumbUtils.CopyValues(values, i));
		}
		static IList<BreadCrumbNode> GetNodes(BreadCrumbTreeEvaluationOptions options, string[] values, bool usePersistent) {
			var selectedNode = options.SelectedNode;
			// Without a selected node, or with a persistent one, candidates are looked up by the
			// values in the whole collection; otherwise the selected node's parent chain is used.
			if(selectedNode == null || selectedNode.Persistent)
				return options.Nodes.GetNodesByValues(values, usePersistent);
			return selectedNode.GetParentNodes(true, usePersistent);
		}
	}

	public class BreadCrumbTreeEvaluationOptions {
		readonly BreadCrumbNode selectedNode;
		readonly string pathSeparator;
		readonly BreadCrumbNodeCollection nodes;
		readonly StringComparison stringComparison;
		public BreadCrumbTreeEvaluationOptions(BreadCrumbNode selectedNode, BreadCrumbNodeCollection nodes, string pathSeparator, StringComparison stringComparison) {
			this.selectedNode = selectedNode;
			this.nodes = nodes;
			this.pathSeparator = pathSeparator;
			this.stringComparison = stringComparison;
		}
		public static BreadCrumbTreeEvaluationOptions Create(BreadCrumbNode selectedNode, RepositoryItemBreadCrumbEdit item) {
			return new BreadCrumbTreeEvaluationOptions(selectedNode, item.Nodes, item.PathSeparator, item.GetStringComparisonOptions());
		}
		public BreadCrumbNode SelectedNode { get { return selectedNode; } }
		public string PathSeparator { get { return pathSeparator; } }
		public BreadCrumbNodeCollection Nodes { get { return nodes; } }
		public StringComparison StringComparison { get { return stringComparison; } }
	}

	public abstract class BreadCrumbTreeEvaluationStrategyBase {
		/// <summary>
		/// This stays null until Validate or ProcessMismatch sets it, and every member reading
		/// Options depends on that having happened first.
		/// </summary>
		BreadCrumbTreeEvaluationOptions options;
		BreadCrumbNode node;
		readonly RepositoryItemBreadCrumbEdit item;
		public BreadCrumbTreeEvaluationStrategyBase(RepositoryItemBreadCrumbEdit item) {
			this.item = item;
			this.node = null;
			this.options = null;
		}
		public BreadCrumbNode Evaluate(BreadCrumbNode selectedNode, object editValue) {
			var path = BreadCrumbUtils.GetPath(editValue);
			// Validation, including any node creation, runs between BeginUpdate and CancelUpdate,
			// and the finally block ensures CancelUpdate is reached even if validation throws.
			this.Item.BeginUpdate();
			try {
				if(string.IsNullOrEmpty(path))
					this.Node = null;
				else
					Validate(BreadCrumbTreeEvaluationOptions.Create(selectedNode, this.Item), path);
			}
			finally { this.Item.CancelUpdate(); }
			// If validation fails, Node keeps its previous value, which is null for a freshly
			// created strategy.
			return this.Node;
		}
		public bool Validate(BreadCrumbTreeEvaluationOptions options, string path) {
			this.options = options;
			return ValidateCore(path);
		}
		public bool IsValid(BreadCrumbNode selectedNode, string path) {
			return Validate(BreadCrumbTreeEvaluationOptions.Create(selectedNode, Item), path);
		}
		public abstract bool AllowModify { get; }

		protected bool ValidateCore(string path) {
			// An empty path stops here only when the validate-path event is actually raised and
			// rejects it.
			if(string.IsNullOrEmpty(path) && !EnsureValidatePathRaised(path)) return false;
			var data = BreadCrumbValidationUtils.IsMatch(Options, path);
			if(data.IsMatch || data.IsPartialMatch) {
				HandleMatch(data);
				return true;
			}
			// An overflow in a read-only strategy is not handled here; it falls through to the
			// fatal check and then to mismatch processing.
			if(data.IsOverflow && AllowModify)
				return HandleOverflow(data, path);
			if(data.FatalMismatch) return false;
			return ProcessMismatchCore(data, path);
		}
		public bool ProcessMismatch(BreadCrumbNode selectedNode, BreadCrumbValidationData data, string path) {
			this.options = BreadCrumbTreeEvaluationOptions.Create(selectedNode, Item);
			return ProcessMismatchCore(data, path);
		}
		protected bool ProcessMismatchCore(BreadCrumbValidationData data, string path) {
			// The search first looks under the mismatched node's parent, then raises the
			// validate-path event, and only then creates nodes. A read-only strategy therefore
			// returns false after the event.
			var parent = data.HasNode ? data.TargetNode.Parent : null;
			if(parent != null && DeepTreeTraverse(parent, data, path))
				return true;
			if(!EnsureValidatePathRaised(path))
				return false;
			return AllowModify && CreateNodes(parent, data);
		}
		protected void RaiseNewNodeAdding(string value, BreadCrumbNode newNode) {
			item.RaiseNewNodeAdding(new BreadCrumbNewNodeAddingEventArgs(value, newNode));
		}
		protected BreadCrumbNode Node {
			get { return node; }
			set {
				// The guard does not change the outcome; the field simply ends up equal to value.
				if(Node != value) node = value;
			}
		}
		protected RepositoryItemBreadCrumbEdit Item { get { return item; } }
		protected BreadCrumbTreeEvaluationOptions Options { get { return options; } }
		protected void HandleMatch(BreadCrumbValidationData data) {
			this.Node = data.TargetNode;
		}
		protected bool HandleOverflow(BreadCrumbValidationData data, string path) {
			// Leftover values are first searched for beneath the last matched node, and new
			// children are created under it only if that search fails and the event allows it.
			if(DeepTreeTraverse(data.TargetNode, data, path)) return true;
			if(!EnsureValidatePathRaised(path)) return false;
			return CreateNodes(data.TargetNode, data);
		}
		/// <summary>
		/// For each leftover value, the root collection is used when the current node is null or
		/// persistent, and its children otherwise. An existing node is reused; a missing one is
		/// added and NewNodeAdding is raised after the Add. For parent B and values [c,d], this
		/// yields B/c and then c/d. With no values, Node becomes the parent. The method always
		/// returns true.
		/// </summary>
		protected bool CreateNodes(BreadCrumbNode parent, BreadCrumbValidationData data) {
			var currentNode = parent;
			foreach(var value in data.Values) {
				var currentNodes = currentNode == null || currentNode.Persistent ? Options.Nodes : currentNode.ChildNodes;
				var node = currentNodes.FindNode(value, false);
				if(node == null) {
					node = new BreadCrumbNode(value, value);
					currentNodes.Add(node);
					RaiseNewNodeAdding(value, node);
				}
				currentNode = node;
			}
			this.Node = currentNode;
			return true;
		}
		protected bool DeepTreeTraverse(BreadCrumbNode node, BreadCrumbValidationData data, string fullPath) {
			// Leftover values are joined with the separator, and the first candidate whose
			// GetChild finds a node for that path wins.
			var path = data.MakeValuesPath(Options.PathSeparator);
			var nodes = GetNodes(node);
			foreach(var item in nodes) {
				var match = item.GetChild(path, fullPath);
				if(match != null) {
					this.Node = match;
					return true;
				}
			}
			return false;
		}
		protected System.Collections.ObjectModel.ReadOnlyCollection<BreadCrumbNode> GetNodes(BreadCrumbNode node) {
			// A null node means the search starts from the root collection.
			if(node != null) return node.GetParentNodes(true, false);
			return Options.Nodes.GetNodes(false);
		}
		protected bool EnsureValidatePathRaised(string path) {
			// When the collection is empty or entirely persistent, no event is raised and the path
			// counts as accepted.
			if(!RaiseValidatePath()) return true;
			return Item.RaiseValidatePath(path);
		}
		protected bool RaiseValidatePath() {
			if(Options.Nodes.ArePersistent()) return false;
			return Options.Nodes.Count > 0;
		}
	}

	public class BreadCrumbTreeReadOnlyEvaluationStrategy : BreadCrumbTreeEvaluationStrategyBase {
		public BreadCrumbTreeReadOnlyEvaluationStrategy(RepositoryItemBreadCrumbEdit item) : base(item) { }
		/// <summary>
		/// Never adds nodes, so overflows and mismatches can only resolve to existing nodes.
		/// </summary>
		public override bool AllowModify { get { return false; } }
	}
	public class BreadCrumbTreeDefaultEvaluationStrategy : BreadCrumbTreeEvaluationStrategyBase {
		public BreadCrumbTreeDefaultEvaluationStrategy(RepositoryItemBreadCrumbEdit item) : base(item) { }
		/// <summary>
		/// Allows CreateNodes to add missing nodes for overflowing or mismatched paths.
		/// </summary>
		public override bool AllowModify { get { return true; } }
	}

	public class BreadCrumbTreeEvaluator {
		readonly RepositoryItemBreadCrumbEdit item;
		readonly BreadCrumbTreeEvaluationStrategyBase EvaluationStrategy;
		protected BreadCrumbTreeEvaluator(BreadCrumbTreeEvaluationStrategyBase evaluationStrategy, RepositoryItemBreadCrumbEdit item) {
			this.item = item;
			this.EvaluationStrategy = evaluationStrategy;
		}
		public static BreadCrumbTreeEvaluator CreateReadOnlyEvaluator(RepositoryItemBreadCrumbEdit item) {
			return new BreadCrumbTreeEvaluator(new BreadCrumbTreeReadOnlyEvaluationStrategy(item), item);
		}
		/// <summary>
		/// Each evaluator gets its own strategy, which keeps its options and resolved node across
		/// calls on that evaluator.
		/// </summary>
		public static BreadCrumbTreeEvaluator CreateDefaultEvaluator(RepositoryItemBreadCrumbEdit item) {
			return new BreadCrumbTreeEvaluator(new BreadCrumbTreeDefaultEvaluationStrategy(item), item);
		}
		public BreadCrumbNode Evaluate(BreadCrumbNode selectedNode, object editValue) {
			return EvaluationStrategy.Evaluate(selectedNode, editValue);
		}
		public bool IsValid(BreadCrumbNode selectedNode, string path) {
			return EvaluationStrategy.IsValid(selectedNode, path);
		}
		public bool ProcessMismatch(BreadCrumbNode selectedNode, BreadCrumbValidationData data, string editText) {
			return EvaluationStrategy.ProcessMismatch(selectedNode, data, editText);
		}	  
	}
}
