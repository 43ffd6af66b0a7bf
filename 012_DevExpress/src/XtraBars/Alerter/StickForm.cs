/*
 * Snaps the window to the edges of the screen's working area while it moves or resizes. WndProc
 * catches WM_WINDOWPOSCHANGING and passes its lParam to WmWindowPosChanging. That method reads the
 * proposed rectangle, finds the work area under its center, and rewrites the proposed left or top
 * when an edge is within DefaultStickLength pixels. The edited message then goes on to the base
 * handler.
 */
using DevExpress.Utils.Win;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System;
using System.Security;

namespace DevExpress.XtraBars.Alerter
{
    public class StickForm : TopFormBase
    {
        protected override void WndProc(ref Message m)
        {
            if (m.Msg == WinApi.WM_WINDOWPOSCHANGING)
                if(WmWindowPosChanging(m.LParam))
                {
                    return;
                }
            base.WndProc(ref m);
        }

        internal Rectangle GetCurrentScreenArea()
        {
            // Picks the screen from the form's center, the same rule the move handler applies to
            // the proposed rectangle.
            return GetCurrentScreenArea(Location.X + Width / 2, Location.Y + Height / 2);
        }

        private Rectangle GetCurrentScreenArea(int x, int y)
        {
            return Screen.GetWorkingArea(new Point(x, y));
        }

        [SecuritySafeCritical]
        private bool WmWindowPosChanging(IntPtr lParam)
        {
            if (DefaultStickLength == 0)
            {
                return false;
            }
            if (LockLocationUpdate)
            {
                return false;
            }
            // WINDOWPOS starts with two handle-sized fields, followed by x, y, cx and cy as 32-bit
            // ints, so the offsets are 16 on 64-bit and 8 on 32-bit.
            int baseOffset = IntPtr.Size * 2;
            int left = Marshal.ReadInt32(lParam, baseOffset + 0);
            int top = Marshal.ReadInt32(lParam, baseOffset + 4);
            int width = Marshal.ReadInt32(lParam, baseOffset + 8);
            int height = Marshal.ReadInt32(lParam, baseOffset + 12);
            Rectangle currentWorkArea = GetCurrentScreenArea(left + width / 2, top + height / 2);

            if (Math.Abs(currentWorkArea.Left - left) < DefaultStickLength)
            {
                Marshal.WriteInt32(lParam, baseOffset + 0, currentWorkArea.Left);
            }
            if (Math.Abs(currentWorkArea.Top - top) < DefaultStickLength)
            {
                Marshal.WriteInt32(lParam, baseOffset + 4, currentWorkArea.Top);
            }
            // The right and bottom checks run after the left and top checks and overwrite them.
            // For example, with a work area of 0..1000, width 990 and left 5, left snaps to 0,
            // then right snaps x to 10.
            if (Math.Abs(currentWorkArea.Right - (left + width)) < DefaultStickLength)
            {
                Marshal.WriteInt32(lParam, baseOffset + 0, currentWorkArea.Right - width);
            }
            if (Math.Abs(currentWorkArea.Bottom - (top + height)) < DefaultStickLength)
            {
                Marshal.WriteInt32(lParam, baseOffset + 4, currentWorkArea.Bottom - height);
            }
            return false;
        }

        /// <summary>
        /// Overrides that return true leave the proposed position untouched.
        /// </summary>
        protected internal virtual bool LockLocationUpdate { get { return false; } }
        /// <summary>
        /// Snap distance in pixels; zero turns snapping off.
        /// </summary>
        protected internal int DefaultStickLength = 20;
    }
}
