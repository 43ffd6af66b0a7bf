/*
 * Extends the HTML form graphics cache for message-box drawing. The constructor passes the cache,
 * painter and look-and-feel to the base, keeps its own look-and-feel reference, and creates one
 * button painter per cache. FormPainter narrows the base painter with an as-cast, so it returns
 * null when the painter is of another type.
 */
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DirectXForm.Html;
using DevExpress.Utils.DirectXForm.Painter;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors {
    public class HtmlMessageBoxFormGraphicsCache : FormHtmlGraphicsCache {
        UserLookAndFeel lookAndFeel;
        BaseButtonPainter buttonPainter;
        public HtmlMessageBoxFormGraphicsCache(GraphicsCache cache, DirectXFormPainterBase painter, UserLookAndFeel lookAndFeel) : base(cache, painter, lookAndFeel) {
            this.lookAndFeel = lookAndFeel;
            this.buttonPainter = new BaseButtonPainter();
        }
        public UserLookAndFeel LookAndFeel {
            get { return lookAndFeel; }
        }
        public HtmlMessageBoxFormPainter FormPainter {
            get { return base.FormPainter as HtmlMessageBoxFormPainter; }
        }
        public BaseButtonPainter ButtonPainter {
            get { return buttonPainter; }
        }
    }
}
