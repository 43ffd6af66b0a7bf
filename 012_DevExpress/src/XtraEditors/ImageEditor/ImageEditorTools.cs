/*
 * Defines the commands shown in the image editor's tool menu. Each command supplies an icon from a
 * shared SVG collection, a localized tooltip and an Execute action against an ImageEditorControl.
 * Undo and redo delegate to the control. Desaturate, mirror and rotate apply a fixed operation
 * through the controller at once, while crop and color adjustment open a tool panel whose result
 * is applied later.
 */
#pragma warning disable 1591

namespace DevExpress.XtraEditors.ImageEditor {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.Utils.Controls;
    using DevExpress.Utils.Design;
    using DevExpress.Utils;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors;
    using System.Drawing.Drawing2D;
    using DevExpress.Utils.Svg;
    using DevExpress.Utils.Drawing.Helpers;

    /// <summary>
    /// Each thread loads its own icon collection from the assembly's embedded resources on first
    /// access.
    /// </summary>
    static class EditorToolImages {
        [ThreadStatic]
        static SvgImageCollection imagesCore = null;
        public static SvgImageCollection Images {
            get {
                if(imagesCore == null) {
                    imagesCore = SvgImageCollection.FromResources("DevExpress.XtraEditors.ImageEditing.ImageEditDialog.Images", typeof(ImageEditorControl).Assembly);
                }
                return imagesCore;
            }
        }
    }

    /// <summary>
    /// Default command with no icon, an empty tooltip and no action; subclasses override only what
    /// they need.
    /// </summary>
    public class BaseGraphicCommand : IGraphicCommand {
        public virtual SvgImage Image {
            get { return null; }
        }
        public virtual string ToolTip {
            get { return string.Empty; }
        }
        public virtual void Execute(ImageEditorControl editorControl) {
        }
    }
    public class UndoGraphicOperationCommand : BaseGraphicCommand {
        public override SvgImage Image {
            get { return EditorToolImages.Images["Undo"]; }
        }
        public override string ToolTip {
            get { return ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationUndoHint); }
        }
        public override void Execute(ImageEditorControl editorControl) {
            editorControl.Undo();
        }
    }
    public class RedoGraphicOperationCommand : BaseGraphicCommand {
        public override SvgImage Image {
            get { return EditorToolImages.Images["Redo"]; }
        }
        public override string ToolTip {
            get { return ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationRedoHint); }
        }
        public override void Execute(ImageEditorControl editorControl) {
            editorControl.Redo();
        }
    }
    public class DesaturateGraphicOperationCommand : BaseGraphicCommand {
        public override SvgImage Image {
            get { return EditorToolImages.Images["BlackAndWhite"]; }
        }
        public override string ToolTip {
            get { return ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationDesaturateHint); }
        }
        public override void Execute(ImageEditorControl editorControl) {
            // Applied at once as a single history step with fixed arguments.
            editorControl.EditController.DoOperation(new ColorAdjustOperation(0, 0, -100));
        }
    }
    public class MirrorGraphicOperationCommand : BaseGraphicCommand {
        public override SvgImage Image {
            get { return EditorToolImages.Images["Reflect"]; }
        }
        public override string ToolTip {
            get { return ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationMirrorHint); }
        }
        public override void Execute(ImageEditorControl editorControl) {
            // Flips the image horizontally without rotating it.
            editorControl.EditController.DoOperation(new RotateFlipOperation(RotateFlipType.RotateNoneFlipX));
        }
    }
    public class RotateGraphicOperationCommand : BaseGraphicCommand {
        public override SvgImage Image {
            get { return EditorToolImages.Images["Rotate"]; }
        }
        public override string ToolTip {
            get { return ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationRotateHint); }
        }
        public override void Execute(ImageEditorControl editorControl) {
            // Rotates 270 degrees clockwise, which is a quarter turn counterclockwise.
            editorControl.EditController.DoOperation(new RotateFlipOperation(RotateFlipType.Rotate270FlipNone));
        }
    }
    public class CropGraphicOperationCommand : BaseGraphicCommand {
        public override SvgImage Image {
            get { return EditorToolImages.Images["Crop"]; }
        }
        public override string ToolTip {
            get { return ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationCropHint); }
        }
        public override void Execute(ImageEditorControl editorControl) {
            var toolControl = new CropToolControl();
            var handler = new CropOperationHandler();
            // The handler is registered first, so it already has the picture edit as its client
            // when the tool control uses it; any earlier UI operation is cancelled here.
            editorControl.EditController.BeginUIOperation(handler);
            // The crop option event is wired only around SetHandler, so customization raised
            // during that call reaches the editor's CustomizeCropOptions subscribers and later
            // raises do not.
            toolControl.CustomizeCropOptions += editorControl.OnCustomizeCropOptions;
            toolControl.SetHandler(handler);
            toolControl.CustomizeCropOptions -= editorControl.OnCustomizeCropOptions;
            // Showing the tool hides the menu; the crop result is applied through EndUIOperation
            // when the tool is applied.
            editorControl.SetActiveTool(toolControl);
        }
    }
    public class AdjustColorGraphicOperationCommand : BaseGraphicCommand {
        public override SvgImage Image {
            get { return EditorToolImages.Images["Contrast"]; }
        }
        public override string ToolTip {
            get { return ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationColorAdjustHint); }
        }
        public override void Execute(ImageEditorControl editorControl) {
            // No operation is created here; the tool panel supplies it when it is previewed or
            // applied.
            editorControl.SetActiveTool(new AdjustColorControl());
        }
    }
}
