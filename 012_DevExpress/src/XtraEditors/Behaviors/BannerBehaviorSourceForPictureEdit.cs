/*
 * Adapts a PictureEdit to the banner behavior. The behavior reads the editor's starting picture
 * through SourceImages and pushes the images it shows back into the editor through Image. Register
 * maps the PictureEdit and BannerBehavior pair to a factory that wraps each control.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors;

namespace DevExpress.XtraEditors.Behaviors {
    [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
    public class BannerBehaviorSourceForPictureEdit : IBannerBehaviorSource, IBehaviorSource, IDisposable
    {
        PictureEdit source;
        /// <summary>
        /// Filled on the first read of SourceImages and kept afterwards, so later changes to the
        /// editor's Image are not reflected here.
        /// </summary>
        List<System.Drawing.Image> sourceImages;

        public static void Register() {
            BehaviorManager.Register<PictureEdit, BannerBehavior, BannerBehaviorSourceForPictureEdit>(source => new BannerBehaviorSourceForPictureEdit(source));
        }

        public BannerBehaviorSourceForPictureEdit(PictureEdit source) {
            this.source = source;
        }

        void IDisposable.Dispose() {
            this.source = null;
            GC.SuppressFinalize(this);
        }


        System.Drawing.Image IBannerBehaviorSource.Image
        {
            set {
                // After Dispose the control reference is null, so setting an image then does
                // nothing.
                if(source == null) return;
                source.Image = value;
            }
        }

        IEnumerable<System.Drawing.Image> IBannerBehaviorSource.SourceImages {
            get {
                // Holds the editor's current image, or stays empty when it has none.
                if(this.sourceImages == null) {
                    this.sourceImages = new List<System.Drawing.Image>();
                    if((source as PictureEdit).Image != null)
                        this.sourceImages.Add((source as PictureEdit).Image);
                }
                return this.sourceImages;
            }
        }
    }
}
