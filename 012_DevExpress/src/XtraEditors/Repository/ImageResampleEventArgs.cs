/*
 * Event argument types pass image data between the editor and its handlers: resampling, saving or
 * loading images, and dialog filter extensions.
 */
using System;
using System.Drawing;
namespace DevExpress.XtraEditors.Repository {
        public class ImageResampleEventArgs : EventArgs {
        public Image OriginalImage { get; internal set; }
        /// <summary>
        /// Handlers set this result; the properties with internal setters are filled only inside
        /// this assembly.
        /// </summary>
        public Image ResultImage { get; set; }
        public Size Size { get; internal set; }
    }
    public class SaveLoadImageEventArgs : EventArgs {
        public string FileName { get; internal set; }
        public Image Image { get; set; }
        public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
        public bool Handled { get; set; }
    }
    public class CustomizeDialogFilterEvenArgs : EventArgs {
        public System.Collections.Generic.List<string> Extensions { get; internal set; }
        public DialogType DialogType { get; internal set; }
    }
}
