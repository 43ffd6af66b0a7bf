/*
 * Implements a tree node for date and time filter trees, where each node carries a value, a
 * display text and an interval object in Tag. The Add* methods build month, day, hour, minute,
 * second and millisecond children, and record every child in cacheNodes as well as in the visible
 * collection. Under month, hour, minute and a few other parents, children beyond the first can be
 * kept in a separate compacted list instead of Nodes. CompactNodes moves them there and
 * EnsureCompactedNodes moves them back. ApplyFilter rebuilds the visible children from cacheNodes,
 * keeping only branches that match a predicate.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Globalization;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Text;
using DevExpress.Utils.Localization.Internal;
using DevExpress.Utils.Filtering.Internal;

namespace DevExpress.XtraEditors.Filtering.Controls {
    public class FilterTreeNode : DXSolutionTreeNode {
        readonly object valueCore;
        const bool ALLOWCOMPACTION = true;
        List<FilterTreeNode> compactedNodes;
        /// <summary>
        /// The node text is the value's ToString, or an empty string when the value is null, and
        /// the node has no tag.
        /// </summary>
        public FilterTreeNode(object value) : this(value, GetDescription(value), null) { }
        public FilterTreeNode(object value, string description, object tag)
            : this(value, description, CheckState.Unchecked, true, tag) {
        }
        /// <summary>
        /// Checked and IsIndeterminate are set from the same checkState. An Indeterminate input
        /// leaves Checked false, and a Checked input leaves IsIndeterminate false.
        /// </summary>
        FilterTreeNode(object value, string description, CheckState checkState, bool enabled, object tag)
            : base(description) {
            this.valueCore = value;
            this.Enabled = enabled;
            this.Tag = tag;
            Checked = (checkState == CheckState.Checked);
            IsIndeterminate = (checkState == CheckState.Indeterminate);
        }
        static string GetDescription(object value) {
            if (value != null)
                return value.ToString();
            return string.Empty;
        }
        public object Value { get { return valueCore; } }
        /// <summary>
        /// IsIndeterminate is tested first, so a node flagged both indeterminate and checked
        /// reports Indeterminate.
        /// </summary>
        public CheckState CheckState {
            get {
                if (IsIndeterminate)
                    return CheckState.Indeterminate;
                return Checked ? CheckState.Checked : CheckState.Unchecked;
            }
        }
        public string Description {
            get { return Text; }
            set { Text = value; }
        }
        /// <summary>
        /// Holds every child ever added through the Add* methods, in insertion order. Filtering
        /// clears Nodes and compactedNodes and repopulates them from this list, so a node removed
        /// by a filter can come back.
        /// </summary>
        List<FilterTreeNode> cacheNodes = new List<FilterTreeNode>();
        /// <summary>
        /// Counts both visible children and those held back by compaction. For example, 1 visible
        /// and 29 compacted day nodes give 30.
        /// </summary>
        internal int GetNodesCount() {
            return Nodes.Count + (compactedNodes != null ? compactedNodes.Count : 0);
        }
        internal IEnumerable<FilterTreeNode> GetNodes() {
            foreach (FilterTreeNode node in Nodes)
                yield return node;
            if (compactedNodes != null) {
                foreach (FilterTreeNode node in compactedNodes)
                    yield return node;
            }
        }
        /// <summary>
        /// Compaction applies only to the listed interval tags. While compactedNodes is null, Nodes
        /// must already hold at least 2 children. Once the list exists, 1 visible child is enough.
        /// So a month's first two days go into Nodes, and from the third on they go to
        /// compactedNodes.
        /// </summary>
        bool AllowNodesCompaction {
            get {
                if (Nodes.Count <= (compactedNodes != null ? 0 : 1))
                    return false;
                return Tag is MonthInterval ||
                    Tag is HoursInterval ||
                    Tag is MinutesInterval ||
                    Tag is DateOnlyMonthInterval ||
                    Tag is TimeIntervalMinute ||
                    Tag is TimeIntervalSecond;
            }
        }
        /// <summary>
        /// Appends the compacted children after the visible ones and drops the list. Later
        /// additions then go to Nodes until compaction starts again.
        /// </summary>
        internal void EnsureCompactedNodes() {
            if (compactedNodes != null)
                Nodes.AddRange(compactedNodes.ToArray());
            compactedNodes = null;
        }
        /// <summary>
        /// Keeps only the first visible child. With 5 children, indexes 1 to 4 are copied out
        /// before any removal, so removing them does not shift the indexes still being read.
        /// </summary>
        internal void CompactNodes() {
            if (AllowNodesCompaction && compactedNodes == null) {
                compactedNodes = new List<FilterTreeNode>(Nodes.Count - 1);
                for (int i = 1; i < Nodes.Count; i++) {
                    compactedNodes.Add((FilterTreeNode)Nodes[i]);
                }
                foreach (FilterTreeNode node in compactedNodes)
                    Nodes.Remove(node);
            }
        }
        /// <summary>
        /// Once compaction is allowed, new children bypass Nodes entirely and are visible only
        /// through GetNodes and GetNodesCount.
        /// </summary>
        void AddNodeWithCompaction(FilterTreeNode node) {
            if (AllowNodesCompaction) {
                if (compactedNodes == null)
                    compactedNodes = new List<FilterTreeNode>();
                compactedNodes.Add(node);
            } else
                Nodes.Add(node);
        }
        /// <summary>
        /// Always adds the month to Nodes, never compacting it. The Tag interval starts on day 1 of
        /// that month, the text is the culture's month name and the value is the month number. The
        /// returned node is the parent for that month's days.
        /// </summary>
        internal FilterTreeNode AddMonth(CultureInfo culture, DateTime date) {
            var month = culture.DateTimeFormat.GetMonthName(date.Month);
            MonthInterval interval = new MonthInterval(new DateTime(date.Year, date.Month, 1));
            FilterTreeNode monthNode = new FilterTreeNode((object)date.Month, month, interval);
            Nodes.Add(monthNode);
            cacheNodes.Add(monthNode);
            return monthNode;
        }
        internal void AddDay(DateTime date) {
            DayInterval interval = new DayInterval(date);
            // Only the most recently cached child is compared, so a repeated day is dropped only
            // when it arrives right after the same day.
            if (cacheNodes.Count > 0) {
                DayInterval lastInterval = cacheNodes[cacheNodes.Count - 1].Tag as DayInterval;
                if (lastInterval != null && interval.Equals(lastInterval))
                    return;
            }
            string day = date.Day.ToString();
            // The value is the full date, while the text is just the day number, e.g. "7".
            FilterTreeNode dayNode = new FilterTreeNode(date, day, interval);
            AddNodeWithCompaction(dayNode);
            cacheNodes.Add(dayNode);
        }
        /// <summary>
        /// Works like the DateTime overload, but with DateOnly and DateOnlyMonthInterval.
        /// </summary>
        internal FilterTreeNode AddMonth(CultureInfo culture, DateOnly date) {
            var month = culture.DateTimeFormat.GetMonthName(date.Month);
            DateOnlyMonthInterval interval = new DateOnlyMonthInterval(new DateOnly(date.Year, date.Month, 1));
            FilterTreeNode monthNode = new FilterTreeNode(date.Month, month, interval);
            Nodes.Add(monthNode);
            cacheNodes.Add(monthNode);
            return monthNode;
        }
        internal void AddDay(DateOnly date) {
            DateOnlyDayInterval interval = new DateOnlyDayInterval(date);
            // Only the last cached child is checked for the same day.
            if (cacheNodes.Count > 0) {
                DateOnlyDayInterval lastInterval = cacheNodes[cacheNodes.Count - 1].Tag as DateOnlyDayInterval;
                if (lastInterval != null && interval.Equals(lastInterval))
                    return;
            }
            string day = date.Day.ToString();
            FilterTreeNode dayNode = new FilterTreeNode(date, day, interval);
            AddNodeWithCompaction(dayNode);
            cacheNodes.Add(dayNode);
        }
        /// <summary>
        /// Hour nodes always go straight into Nodes. The value and text are the Hours component of
        /// the TimeSpan.
        /// </summary>
        internal FilterTreeNode AddHours(TimeSpan duration) {
            string hours = duration.Hours.ToString();
            HoursInterval interval = new HoursInterval(duration);
            FilterTreeNode hoursNode = new FilterTreeNode(duration.Hours, hours, interval);
            Nodes.Add(hoursNode);
            cacheNodes.Add(hoursNode);
            return hoursNode;
        }
        internal FilterTreeNode AddMinutes(TimeSpan duration) {
            // The text is not zero-padded: 5 minutes shows as ":5".
            string minutes = ":" + duration.Minutes.ToString();
            MinutesInterval interval = new MinutesInterval(duration);
            FilterTreeNode minutesNode = new FilterTreeNode(duration.Minutes, minutes, interval);
            AddNodeWithCompaction(minutesNode);
            cacheNodes.Add(minutesNode);
            return minutesNode;
        }
        internal void AddSeconds(TimeSpan duration) {
            string seconds = ":" + duration.Seconds.ToString();
            SecondsInterval interval = new SecondsInterval(duration);
            // Unlike the other time levels, the value here is the whole TimeSpan rather than only
            // its Seconds component.
            FilterTreeNode secondsNode = new FilterTreeNode(duration, seconds, interval);
            AddNodeWithCompaction(secondsNode);
            cacheNodes.Add(secondsNode);
        }
        /// <summary>
        /// The TimeOnly variants return minute and second nodes so that the next level can be added
        /// under them, while milliseconds are leaves.
        /// </summary>
        internal FilterTreeNode AddMinute(TimeOnly time) {
            string minutes = ":" + time.Minute.ToString();
            TimeIntervalMinute interval = new TimeIntervalMinute(time);
            FilterTreeNode minutesNode = new FilterTreeNode(time.Minute, minutes, interval);
            AddNodeWithCompaction(minutesNode);
            cacheNodes.Add(minutesNode);
            return minutesNode;
        }
        internal FilterTreeNode AddSecond(TimeOnly time) {
            string seconds = ":" + time.Second.ToString();
            TimeIntervalSecond interval = new TimeIntervalSecond(time);
            FilterTreeNode secondsNode = new FilterTreeNode(time.Second, seconds, interval);
            AddNodeWithCompaction(secondsNode);
            cacheNodes.Add(secondsNode);
            return secondsNode;
        }
        internal void AddMillisecond(TimeOnly time) {
            string miliseconds = ":" + time.Millisecond.ToString();
            TimeIntervalMillisecond interval = new TimeIntervalMillisecond(time);
            FilterTreeNode miliSecondsNode = new FilterTreeNode(time.Millisecond, miliseconds, interval);
            AddNodeWithCompaction(miliSecondsNode);
            cacheNodes.Add(miliSecondsNode);
        }
        /// <summary>
        /// Restores the full subtree recursively from cacheNodes. Clear keeps a non-null
        /// compactedNodes list, so a node that was compacted is compacted again as its children are
        /// re-added.
        /// </summary>
        void ResetFilter() {
            Clear();
            foreach (FilterTreeNode node in cacheNodes) {
                node.ResetFilter();
                AddNode(node);
            }
        }
        void Clear() {
            Nodes.Clear();
            if (compactedNodes != null)
                compactedNodes.Clear();
        }
        /// <summary>
        /// A null predicate, or a match on this node, restores this node and everything under it.
        /// Otherwise each cached child is filtered recursively, and only the children that return
        /// true are re-added.
        /// </summary>
        internal bool ApplyFilter(Func<TreeNode, bool> predicate) {
            if (predicate == null || predicate(this)) {
                ResetFilter();
                return true;
            }
            Clear();
            foreach (FilterTreeNode node in cacheNodes) {
                if (node.ApplyFilter(predicate))
                    AddNode(node);
            }
            // AddNode always puts the first re-added child into Nodes before any go to
            // compactedNodes, so checking Nodes alone tells whether any child matched.
            return Nodes.Count > 0;
        }
        /// <summary>
        /// Keeps compaction mode as it was. Each re-added child follows the AllowNodesCompaction
        /// rule only when a compacted list is already present.
        /// </summary>
        void AddNode(FilterTreeNode node) {
            if(compactedNodes!=null)
                AddNodeWithCompaction(node);
            else
               Nodes.Add(node);
        }
    }
}
