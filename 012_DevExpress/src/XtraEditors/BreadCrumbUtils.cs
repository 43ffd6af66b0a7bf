/*
 * Static helpers for the breadcrumb editor: they turn an edit value into a path string, copy the
 * tail of a value array and resolve the selected node through the default tree evaluator. They
 * also call a binding's non-public handler through reflection. A small splitter breaks a path on
 * its separator and keeps up to two leading separators on the first segment.
 */
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
	public class BreadCrumbUtils {
		/// <summary>
		/// The result is empty for null, the node's Path for a node, and the history path for a
		/// ComboBoxItem wrapping a BreadCrumbHistoryItem. Anything else goes through "as string",
		/// so non-string values, including other combo items, yield null.
		/// </summary>
		public static string GetPath(object editValue) {
			if(editValue == null) return string.Empty;
			if(editValue is BreadCrumbNode) return ((BreadCrumbNode)editValue).Path;
			if(editValue is ComboBoxItem) {
				var comboBoxItem = editValue as ComboBoxItem;
				var item = comboBoxItem.Value;
				if(item is BreadCrumbHistoryItem) {
					var historyItem = (BreadCrumbHistoryItem)item;
					return historyItem.Path;
				}
			}
			return editValue as string;
		}
		public static string[] CopyValues(string[] values, int sourceIndex) {
			// With five values and sourceIndex 2 this gives 3 copied items. A sourceIndex at or
			// past the end clamps to 0 and returns the shared empty array.
			int itemsCount = Math.Max(0, values.Length - sourceIndex);
			if(itemsCount == 0) return EmptyArray<string>.Instance;
			string[] result = new string[itemsCount];
			Array.Copy(values, sourceIndex, result, 0, result.Length);
			return result;
		}
		public static BreadCrumbNode GetSelectedNode(RepositoryItemBreadCrumbEdit item, object editValue) {
			return GetSelectedNode(item, null, editValue);
		}
		public static BreadCrumbNode GetSelectedNode(RepositoryItemBreadCrumbEdit item, BreadCrumbNode selectedNode, object editValue) {
			// The default evaluator allows modification, so resolving a path here can add missing
			// nodes to the item's collections.
			return BreadCrumbTreeEvaluator.CreateDefaultEvaluator(item).Evaluate(selectedNode, editValue);
		}
		public static void SetBindingModifiedIfExists(string propertyName, Control sender) {
			var binding = sender.DataBindings[propertyName];
			if(binding != null) SetBindingModified(binding, sender);
		}
		public static void SetBindingModified(Binding binding, Control sender) {
			// The handler is looked up by name as a non-public instance method; if it isn't found,
			// nothing is invoked and no error is raised.
			var targetPropertyChangedMethod = binding.GetType().GetMethod("Target_PropertyChanged",
				BindingFlags.NonPublic | BindingFlags.Instance);
			if(targetPropertyChangedMethod != null)
				targetPropertyChangedMethod.Invoke(binding, new object[] { sender, EventArgs.Empty });
		}
	}
	/// <summary>
	/// Splits a path with a three-state machine. State and the leading-separator count are set only
	/// in the constructor, so each instance should split one path once.
	/// </summary>
	sealed class BreadCrumbPathSplitHelper {
		string path;
		string splitter;
		States state;
		int leadingSplittersCount;
		List<StringSplitInfo> tokens;
		enum States { ReadLeadingSeparators, ReadFirstValue, ReadOtherValues };
		public BreadCrumbPathSplitHelper(string path, string separator) {
			this.path = path;
			this.splitter = separator;
			this.leadingSplittersCount = 0;
			this.state = States.ReadLeadingSeparators;
		}
		public string[] Split() {
			// The token list includes the separator occurrences themselves, marked by IsSplitter,
			// and AggregateToken relies on that.
			tokens = StringSplitHelper.Split(path, new string[] { splitter });
			return tokens.Aggregate(
				new List<string>(),
				(list, token) => AggregateToken(list, token),
				x => x.ToArray());
		}
		/// <summary>
		/// For "//a/b" with separator "/", the tokens are "/", "/", "a", "/", "b". Two leading
		/// separators are counted, the first value becomes "//a", and later separators are dropped,
		/// giving ["//a","b"]. "///a" still gives "//a" because of the cap of two. "a//b" gives
		/// ["a","b"]. A path made only of separators never leaves ReadLeadingSeparators and yields
		/// an empty array.
		/// </summary>
		List<string> AggregateToken(List<string> list, StringSplitInfo token) {
			if(state== States.ReadLeadingSeparators) {
				if(!token.IsSplitter) {
					state = States.ReadFirstValue;
				} else {
					leadingSplittersCount++;
				}
			}
			if(state == States.ReadFirstValue) {
				list.Add(string.Join(string.Empty, Enumerable.Repeat(splitter, Math.Min(2, leadingSplittersCount))) + token.Text);
				state = States.ReadOtherValues;
			} else if(!token.IsSplitter) {
				list.Add(token.Text);
			}
			return list;
		}
	}
}
