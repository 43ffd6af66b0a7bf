// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.StringId.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    public enum StringId
    {
        /// <summary>
        /// The library's StringId has many more members than these.
        /// </summary>
        XtraMessageBoxOkButtonText, XtraMessageBoxCancelButtonText, XtraMessageBoxYesButtonText, XtraMessageBoxNoButtonText, LookUpColumnDefaultName,
        CutMenuCaption, PasteMenuCaption, CopyMenuCaption, SetImageMenuCaption,
        PictureEditMenuCut, PictureEditMenuCopy, PictureEditMenuPaste, PictureEditMenuDelete, PictureEditMenuLoad, PictureEditMenuSave, PictureEditMenuClear, PictureEditMenuZoom
    }
}
