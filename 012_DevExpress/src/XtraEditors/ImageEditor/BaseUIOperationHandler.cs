/*
 * Connects a tool to an image edit client. It listens to the client's PaintEx event and to its
 * control's mouse and key events, and forwards each one to a protected virtual method that derived
 * handlers override; all of those methods are empty here. Before each mouse move and each paint,
 * it copies the client's ImageBounds into ImageRect, so overrides always see the current bounds.
 * GetResultOperation returns null in this base class, and the Changed event reaches listeners only
 * when a derived handler calls RaiseChanged.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraGrid;

namespace DevExpress.XtraEditors.ImageEditor {
    public class BaseUIOperationHandler {
        Rectangle imageRect;
        public event EventHandler Changed;
        protected void RaiseChanged() {
            if(Changed != null)
                Changed(this, EventArgs.Empty);
        }
        /// <summary>
        /// Removes every subscription from the previous client before subscribing to the new one,
        /// so the old control stops feeding events here. Both controls are invalidated: the old one
        /// repaints without this handler's drawing, and the new one repaints with it. Passing null
        /// only detaches.
        /// </summary>
        public void SetClient(IImageEditClient client) {
            if(Client != null) {
                Client.PaintEx -= Client_PaintEx;
                Client.Control.MouseUp -= OwnerControl_MouseUp;
                Client.Control.MouseDown -= OwnerControl_MouseDown;
                Client.Control.MouseMove -= OwnerControl_MouseMove;
                Client.Control.PreviewKeyDown -= OwnerControl_PreviewKeyDown;
                Client.Control.KeyDown -= OwnerControl_KeyDown;
                Client.Control.Invalidate();
            }
            Client = client;
            if(Client != null) {
                Client.PaintEx += Client_PaintEx;
                Client.Control.MouseUp += OwnerControl_MouseUp;
                Client.Control.MouseDown += OwnerControl_MouseDown;
                Client.Control.MouseMove += OwnerControl_MouseMove;
                Client.Control.PreviewKeyDown += OwnerControl_PreviewKeyDown;
                Client.Control.KeyDown += OwnerControl_KeyDown;
                Client.Control.Invalidate();
            }
        }
        public virtual BaseGraphicOperation GetResultOperation() {
            return null;
        }
        public IImageEditClient Client { get; protected set; }
        /// <summary>
        /// The setter compares first, so OnImageRectChanged runs only when the bounds actually
        /// change, not on every mouse move or paint that reads back the same value.
        /// </summary>
        protected Rectangle ImageRect {
            get { return imageRect; }
            set {
                if(imageRect == value) return;
                imageRect = value;
                OnImageRectChanged();
            }
        }
        public virtual void OnImageRectChanged() {
        }
        void OwnerControl_MouseMove(object sender, MouseEventArgs e) {
            if(Client != null) {
                ImageRect = Client.ImageBounds;
                OnMouseMove(e);
            }
        }
        void OwnerControl_MouseDown(object sender, MouseEventArgs e) {
            if(Client != null)
                OnMouseDown(e);
        }
        void OwnerControl_MouseUp(object sender, MouseEventArgs e) {
            if(Client != null)
                OnMouseUp(e);
        }
        void OwnerControl_KeyDown(object sender, KeyEventArgs e) {
            if(Client != null)
                OnKeyDown(e);
        }
        void OwnerControl_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e) {
            if(Client != null)
                PreviewKeyDown(e);
        }
        void Client_PaintEx(object sender, PaintExEventArgs e) {
            if(Client != null) {
                ImageRect = Client.ImageBounds;
                OnPaint(e);
            }
        }
        protected virtual void OnMouseMove(MouseEventArgs e) {
        }
        protected virtual void OnMouseDown(MouseEventArgs e) {
        }
        protected virtual void OnMouseUp(MouseEventArgs e) {
        }
        protected virtual void OnPaint(PaintExEventArgs e) {
        }
        protected virtual void OnKeyDown(KeyEventArgs e) {
        }
        protected virtual void PreviewKeyDown(PreviewKeyDownEventArgs e) {
        }
    }
}
