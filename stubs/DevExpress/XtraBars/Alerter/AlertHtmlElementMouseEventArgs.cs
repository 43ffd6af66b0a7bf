// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertHtmlElementMouseEventArgs.
using System.Collections.Generic;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>A click on an element (by id) of an HTML alert; ParentIds are the ids of the elements around it.</summary>
    public class AlertHtmlElementMouseEventArgs : AlertFormEventArgs
    {
        public AlertHtmlElementMouseEventArgs(AlertHtmlPopup popup, string elementId, IEnumerable<string> parentIds) : base(popup)
        {
            ElementId = elementId;
            ParentIds = new List<string>(parentIds ?? new string[0]);
        }
        public string ElementId { get; }
        public IList<string> ParentIds { get; }
        public bool ParentHasId(string id) { return ParentIds.Contains(id); }
    }
}
