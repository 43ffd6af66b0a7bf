/*
 * Captures a snapshot of a WinForms control's state for an overlay window: its screen bounds, skin
 * and palette names, window handles, cursor and DPI. The constructor only stores the owner and
 * options. Every other field keeps its default until Initialize runs, so reading the interface
 * properties earlier gives an empty rectangle, null strings and zero handles. The bounds come from
 * an overlay container reached through the control's parent, either directly or through an MDI
 * client's subclasser. When no container is found, they fall back to the control's own window
 * rectangle.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Mdi;

namespace DevExpress.XtraSplashScreen {
    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DXHelpExclude(true)]
    public partial class DefaultOverlayWindowOwner : IOverlayWindowOwner {
        readonly Control owner;
        Rectangle bounds;
        string skinName;
        string paletteName;
        int dpi;
        System.IntPtr ownerHwnd;
        System.IntPtr controlHwnd;
        System.IntPtr topWindowHwnd;
        Cursor cursor;
        readonly OverlayWindowOptions options;

        public DefaultOverlayWindowOwner(Control owner, OverlayWindowOptions options) {
            Guard.ArgumentNotNull(owner, "owner");
            Guard.ArgumentNotNull(options, "options");
            this.owner = owner;
            this.options = options;
        }
        void IOverlayWindowOwner.Initialize() {
            bounds = GetOverlayBounds(owner);
            var lookAndFeel = owner.GetLookAndFeel();
            // A skin name set in the options wins over the owner's look-and-feel skin; an empty
            // string counts as unset.
            skinName = !string.IsNullOrEmpty(options.SkinName) ? options.SkinName : lookAndFeel.SkinName;
            paletteName = lookAndFeel.ActiveSvgPaletteName;
            controlHwnd = owner.Handle;
            var form = owner.GetOwnerForm();
            cursor = owner.Cursor;
            // Stays IntPtr.Zero when the control has no owner form.
            ownerHwnd = form != null ? form.Handle : System.IntPtr.Zero;
            topWindowHwnd = GetTopWindowHwnd();
            dpi = DpiUtilities.Default.GetDpi(owner);
        }
        /// <summary>
        /// A container with non-empty bounds wins; an empty container rectangle falls through to
        /// the control's window rectangle, and a null window rectangle means the control is not
        /// visible yet, which throws.
        /// </summary>
        internal static Rectangle GetOverlayBounds(Control owner) {
            var container = GetOverlayContainer(owner);
            if(container != null) {
                var bounds = container.Bounds;
                if(!bounds.IsEmpty)
                    return bounds;
            }
            var windowRect = owner.GetWindowRect();
            if(windowRect == null)
                throw new System.InvalidOperationException("The Overlay Form cannot be shown if an object passed to the ShowOverlayForm method as a parameter is not yet visible.");
            return windowRect.Value;
        }
        /// <summary>
        /// Lookup order: a parent that is itself a container, then the subclasser of a parent
        /// MdiClient acting as the container, then that subclasser acting as a manager that picks a
        /// container for this owner; otherwise null.
        /// </summary>
        static IOverlayWindowContainer GetOverlayContainer(Control owner) {
            var result = owner.Parent as IOverlayWindowContainer;
            if(result == null) {
                var mdiClient = owner.Parent as MdiClient;
                if(mdiClient != null) {
                    var nativeWindow = MdiClientSubclasserService.FromMdiClient(mdiClient);
                    result = nativeWindow as IOverlayWindowContainer;
                    var manager = nativeWindow as IOverlayWindowContainerManager;
                    if(manager != null && result == null)
                        result = manager.GetOverlayWindowContainer(owner);
                }
            }
            return result;
        }

        Control IOverlayWindowOwner.Owner { get { return owner; } }
        int IOverlayWindowOwner.DPI { get { return dpi; } }
        Rectangle IOverlayWindowOwner.Bounds {  get { return bounds; } }
        string IOverlayWindowOwner.SkinName {  get { return skinName; } }
        string IOverlayWindowOwner.PaletteName { get { return paletteName; } }
        System.IntPtr IOverlayWindowOwner.ControlHwnd { get { return controlHwnd; } }
        System.IntPtr IOverlayWindowOwner.OwnerHwnd { get { return ownerHwnd; } }
        System.IntPtr IOverlayWindowOwner.TopWindowHwnd { get { return topWindowHwnd; } }
        Cursor IOverlayWindowOwner.Cursor { get { return cursor; } }
        IOverlayWindowOptions IOverlayWindowOwner.Options { get { return options; } }

        /// <summary>
        /// Subclasses can override this to supply a different top window handle.
        /// </summary>
        protected virtual System.IntPtr GetTopWindow() {
            return OverlayHelper.GetTopWindow();
        }
    }
}
