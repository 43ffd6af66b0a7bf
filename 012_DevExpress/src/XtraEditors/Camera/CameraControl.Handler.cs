/*
 * Routes mouse input from the camera control to the context-button handler held by the control's
 * view info. The handler keeps no state of its own: each call resolves the view info again through
 * the control.
 */
using System;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Camera {
    /// <summary>
    /// The Item has an internal setter, so only this assembly assigns which context button is being
    /// customized.
    /// </summary>
    public class CameraContextButtonCustomizeEventArgs : EventArgs {
        public ContextItem Item { get; internal set; }
    }
    /// <summary>
    /// The rotation angle has a public setter, so a subscriber can change it.
    /// </summary>
    public class DisplayOrientationChangingEventArgs : EventArgs {
        public RotateAngle RotateAngle { get; set; }
    }
    public class CameraControlHandler {
        public CameraControl Control { get; private set; }
        /// <summary>
        /// The cast yields null if the control's view info is of another type. In that case
        /// ContextButtonsHandler cannot be resolved.
        /// </summary>
        public CameraControlViewInfo ControlInfo { get { return Control.ViewInfo as CameraControlViewInfo; } }
        public ContextItemCollectionHandler ContextButtonsHandler { get { return ControlInfo.ContextButtonsHandler; } }
        public CameraControlHandler(CameraControl control) {
            Control = control;
        }
        /// <summary>
        /// Each mouse method forwards the event unchanged. The methods are virtual, so a subclass
        /// can intercept input before the context buttons see it.
        /// </summary>
        public virtual void OnMouseEnter(EventArgs e) {
            ContextButtonsHandler.OnMouseEnter(e);
        }
        public virtual void OnMouseLeave(EventArgs e) {
            ContextButtonsHandler.OnMouseLeave(e);
        }
        public virtual void OnMouseMove(MouseEventArgs e) {
            ContextButtonsHandler.OnMouseMove(e);
        }
        public virtual void OnMouseDown(MouseEventArgs e) {
            ContextButtonsHandler.OnMouseDown(e);
        }
        public virtual void OnMouseUp(MouseEventArgs e) {
            ContextButtonsHandler.OnMouseUp(e);
        }
    }
}
