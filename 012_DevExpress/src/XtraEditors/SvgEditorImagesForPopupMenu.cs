/*
 * Lazily loads the popup menu SVG images from the embedded resources of PictureMenu's assembly,
 * and ThreadStatic gives each thread its own cached collection.
 */
using DevExpress.Utils;
using DevExpress.Utils.Svg;
using System;
using System.Reflection;

namespace DevExpress.XtraEditors {
	static class SvgEditorImagesForPopupMenu {
		[ThreadStatic]
		static SvgImageCollection imagesCore;
		public static SvgImageCollection Images {
			get {
				if(imagesCore == null) {
					imagesCore = SvgImageCollection.FromResources("DevExpress.XtraEditors.Images.SVG.EditorsMenu", typeof(Controls.PictureMenu).Assembly);
					}
				return imagesCore;
				}
			}
		} 
	}
