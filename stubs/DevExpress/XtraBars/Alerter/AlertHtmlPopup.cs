// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertHtmlPopup.
using DevExpress.Utils.Html;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>An alert window drawn from an HTML template; the stand-in shows the info's text.</summary>
    public class AlertHtmlPopup : AlertFormCore
    {
        public AlertHtmlPopup(AlertInfo info) : base(info) { }
        public HtmlTemplate HtmlTemplate { get; } = new HtmlTemplate();
    }
}
