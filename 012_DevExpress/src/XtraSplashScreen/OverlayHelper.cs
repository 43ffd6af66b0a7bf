/*
 * Win32 helpers for overlays: finding the active window of this process, and converting a window's
 * client rectangle between client and screen coordinates. Each helper returns IntPtr.Zero or null
 * instead of throwing when the handle is zero or a native call reports failure.
 */
using System;
using System.Collections.Concurrent;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Native;
namespace DevExpress.XtraSplashScreen
{
    static class OverlayHelper
    {
        public static IntPtr GetTopWindow() {
            var foregroundWindow = NativeMethods.GetForegroundWindow();
            return GetTopWindowFromForeground(foregroundWindow);
        }
        /// <summary>
        /// Only a foreground window owned by this process counts. A window from another process
        /// yields IntPtr.Zero, as does the Windows Forms parking window. For a handle that is not a
        /// Windows Forms control, Control.FromHandle gives null, so the handle is returned as is.
        /// </summary>
        internal static IntPtr GetTopWindowFromForeground(IntPtr hwnd) {
            if (hwnd == IntPtr.Zero) {
                return IntPtr.Zero;
            }
            int processId = GetWindowProcessId(hwnd);
            if (processId == NativeMethods.GetCurrentProcessId()) {
                if (IsParkingWindow(Control.FromHandle(hwnd) as ContainerControl)) {
                    return IntPtr.Zero;
                }
                return hwnd;
            }
            return IntPtr.Zero;
        }
        /// <summary>
        /// Identifies the parking window by both its window text and its runtime type name, and
        /// skips disposed controls.
        /// </summary>
        internal static bool IsParkingWindow(ContainerControl containerControl) {
            return containerControl != null && !containerControl.IsDisposed &&
                containerControl.Text == "WindowsFormsParkingWindow" &&
                containerControl.GetType().Name == "ParkingWindow";
        }
        public static Rectangle? ClientRectToScreen(IntPtr hwnd) {
            if (hwnd == IntPtr.Zero) {
                return null;
            }
            var rect = new NativeMethods.RECT();
            // GetClientRect yields a rectangle at origin 0,0. MapWindowPoints with a count of 2
            // shifts both corners into screen coordinates, and a zero result is treated as
            // failure.
            if (NativeMethods.GetClientRect(hwnd, ref rect)) {
                if (NativeMethods.MapWindowPoints(hwnd, IntPtr.Zero, ref rect, 2) != 0) {
                    return rect.ToRectangle();
                }
            }
            return null;
        }
        public static Rectangle? ScreenToClient(IntPtr hwnd, Rectangle clientRect) {
            if (hwnd == IntPtr.Zero) {
                return null;
            }
            var rect = new NativeMethods.RECT(clientRect);
            // Maps both corners from screen coordinates to this window's client coordinates.
            if (NativeMethods.MapWindowPoints(IntPtr.Zero, hwnd, ref rect, 2) == 0) {
                return null;
            }
            return rect.ToRectangle();
        }
        static int GetWindowProcessId(IntPtr hwnd) {
            int rv;
            NativeMethods.GetWindowThreadProcessId(hwnd, out rv);
            return rv;
        }
    }
}
