/*
 * Supplies the Image Editor's user-visible strings, keyed by ImageEditorLocalizerStringId. The
 * static constructor registers a default provider that is built around a resource-based localizer.
 * GetString always resolves through whichever localizer Active currently holds, and Active can be
 * replaced to supply other text. PopulateStringTable holds the built-in English text for each id,
 * such as "Image Editor" for DialogCaption.
 */
using System.Resources;
using DevExpress.Utils.Localization;
using DevExpress.Utils.Localization.Internal;

#pragma warning disable 1591
namespace DevExpress.XtraEditors {
    public class ImageEditorLocalizer : XtraLocalizer<ImageEditorLocalizerStringId> {
        /// <summary>
        /// Reaching a static member of this class, such as Active or GetString, first runs this
        /// constructor, so a provider is registered before the first lookup.
        /// </summary>
        static ImageEditorLocalizer() {
            SetActiveLocalizerProvider(new DefaultActiveLocalizerProvider<ImageEditorLocalizerStringId>(CreateDefaultLocalizer()));
        }
        /// <summary>
        /// The default is the resource-based localizer, not a bare instance of this class.
        /// </summary>
        public static XtraLocalizer<ImageEditorLocalizerStringId> CreateDefaultLocalizer() {
            return new ImageEditorResXLocalizer();
        }

        public static XtraLocalizer<ImageEditorLocalizerStringId> Active {
            get { return XtraLocalizer<ImageEditorLocalizerStringId>.Active; }
            set { XtraLocalizer<ImageEditorLocalizerStringId>.Active = value; }
        }

        /// <summary>
        /// Looks the id up in the localizer held by Active at call time, so replacing Active
        /// changes every later result.
        /// </summary>
        public static string GetString(ImageEditorLocalizerStringId id) {
            return Active.GetLocalizedString(id);
        }

        public override XtraLocalizer<ImageEditorLocalizerStringId> CreateResXLocalizer() {
            return new ImageEditorResXLocalizer();
        }

        /// <summary>
        /// Maps each id to its English text. The ids are grouped by editor feature: dialog and save
        /// prompt, undo and redo, crop, simple transforms, colour adjustment, crop ratio presets,
        /// and crop size labels.
        /// </summary>
        protected override void PopulateStringTable() {
            AddString(ImageEditorLocalizerStringId.DialogCaption, "Image Editor");
            AddString(ImageEditorLocalizerStringId.SaveChangesMessageBoxCaption, "Close Editor");
            AddString(ImageEditorLocalizerStringId.SaveChangesMessageBoxText, "Do you want to save the changes?");
            AddString(ImageEditorLocalizerStringId.SaveButtonText, "Save");
            AddString(ImageEditorLocalizerStringId.ToolPanelDoneText, "Done");
            AddString(ImageEditorLocalizerStringId.ToolPanelCancelText, "Cancel");

            AddString(ImageEditorLocalizerStringId.OperationUndoHint, "Undo");
            AddString(ImageEditorLocalizerStringId.OperationRedoHint, "Redo");

            AddString(ImageEditorLocalizerStringId.OperationCropHint, "Crop");
            AddString(ImageEditorLocalizerStringId.OperationCropAspectRatioText, "Aspect ratio:");
            AddString(ImageEditorLocalizerStringId.OperationCropAngleText, "Angle:");

            AddString(ImageEditorLocalizerStringId.OperationDesaturateHint, "Desaturate");
            AddString(ImageEditorLocalizerStringId.OperationMirrorHint, "Mirror");
            AddString(ImageEditorLocalizerStringId.OperationRotateHint, "Rotate");

            AddString(ImageEditorLocalizerStringId.OperationColorAdjustHint, "Adjust Colors");
            AddString(ImageEditorLocalizerStringId.OperationSaturationText, "Saturation:");
            AddString(ImageEditorLocalizerStringId.OperationContrastText, "Contrast:");
            AddString(ImageEditorLocalizerStringId.OperationBrightnessText, "Brightness:");

            AddString(ImageEditorLocalizerStringId.OperationCropAspectRatioManual, "Manual");
            AddString(ImageEditorLocalizerStringId.OperationCropAspectRatioOriginal, "Original");
            AddString(ImageEditorLocalizerStringId.OperationCropAspectRatioSquare, "Square");

            AddString(ImageEditorLocalizerStringId.OperationCropWidthText, "Width:");
            AddString(ImageEditorLocalizerStringId.OperationCropHeightText, "Height:");
        }
    }

    /// <summary>
    /// Reads Image Editor strings from resources. The constructor hands a new ImageEditorLocalizer
    /// to the base class.
    /// </summary>
    public class ImageEditorResXLocalizer : XtraResXLocalizer<ImageEditorLocalizerStringId> {
        /// <summary>
        /// Resource base name that CreateResourceManagerCore uses to look up the localized strings.
        /// </summary>
        const string baseName = "DevExpress.XtraEditors.ImageEditing.LocalizationRes";
        public ImageEditorResXLocalizer() : base(new ImageEditorLocalizer()) { }

        /// <summary>
        /// Builds the resource manager from baseName together with this class's type.
        /// </summary>
        protected override ResourceManager CreateResourceManagerCore() {
            return CreateResourceManager(this, baseName, typeof(ImageEditorResXLocalizer));
        }
    }
}

#pragma warning restore 1591
