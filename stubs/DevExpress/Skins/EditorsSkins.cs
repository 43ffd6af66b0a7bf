// Stand-in for the DevExpress library: DevExpress.Skins.EditorsSkins.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Skins
{
    public static class EditorsSkins
    {
        public const string SkinEditorButton = "EditorButton";
    }
}
