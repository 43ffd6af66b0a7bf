// Stand-in for the DevExpress library: DevExpress.XtraTreeList.BeforeDropNodeEventArgs.
using System;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    public class BeforeDropNodeEventArgs : EventArgs
    {
        public BeforeDropNodeEventArgs(TreeListNode sourceNode, TreeListNode destinationNode) { SourceNode = sourceNode; DestinationNode = destinationNode; }
        public TreeListNode SourceNode { get; }
        public TreeListNode DestinationNode { get; }
        public bool Cancel { get; set; }
    }
}
