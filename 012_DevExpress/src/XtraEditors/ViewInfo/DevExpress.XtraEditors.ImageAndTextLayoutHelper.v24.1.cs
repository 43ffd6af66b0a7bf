/*
 * Static geometry helpers for placing an image next to text according to ImageAlignToText. Four
 * predicates sort an alignment into left, right, top or bottom of the text. CalcTextBounds places
 * text inside a content rectangle from the text's horizontal and vertical alignment, leaving room
 * for the image on its side. CalcImageAttachedToTextBounds places the image against a given text
 * rectangle, so the text bounds returned by CalcTextBounds can be passed to it.
 */
namespace DevExpress.XtraEditors.ViewInfo {
	using System;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Windows.Forms;
	using System.Resources;
	using DevExpress.Utils;
	using DevExpress.Utils.Internal;
	using DevExpress.Utils.Drawing;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.Skins;
	using DevExpress.LookAndFeel;
	using DevExpress.XtraEditors.Controls.TextEditUtilities;
	using DevExpress.Data.Helpers;
	using DevExpress.Data;
	using DevExpress.Printing.Core.Native;
    using System.Linq.Expressions;
    using DevExpress.Utils.Text;
	using DevExpress.Utils.Layout;

	static class ImageAndTextLayoutHelper {
        /// <summary>
        /// True for the three alignments that put the image to the left of the text. The other
        /// predicates below follow the same pattern for their own side.
        /// </summary>
        public static bool ImageLeftAligned(ImageAlignToText align) {
			return align == ImageAlignToText.LeftTop ||
				align == ImageAlignToText.LeftCenter ||
				align == ImageAlignToText.LeftBottom;
		}
        public static bool ImageRightAligned(ImageAlignToText align) {
            return align == ImageAlignToText.RightTop ||
                align == ImageAlignToText.RightCenter ||
                align == ImageAlignToText.RightBottom;
        }
        public static bool ImageTopAligned(ImageAlignToText align) {
            return align == ImageAlignToText.TopLeft ||
                align == ImageAlignToText.TopCenter ||
                align == ImageAlignToText.TopRight;
        }
        public static bool ImageBottomAligned(ImageAlignToText align) {
            return align == ImageAlignToText.BottomLeft ||
                align == ImageAlignToText.BottomCenter ||
                align == ImageAlignToText.BottomRight;
        }
		/// <summary>
		/// The vertical position is set first and the horizontal one second. An alignment not
		/// listed in a chain leaves that coordinate at 0.
		/// </summary>
		public static Rectangle CalcImageAttachedToTextBounds(Rectangle textBounds, Size imageSize, ImageAlignToText align, int indentBetweenImageAndText) {
			Rectangle imageBounds = new Rectangle(Point.Empty, imageSize);
            if (align == ImageAlignToText.LeftTop || align == ImageAlignToText.RightTop)
                imageBounds.Y = textBounds.Y;
            else if (align == ImageAlignToText.LeftCenter || align == ImageAlignToText.RightCenter)
                imageBounds.Y = textBounds.Y - (imageBounds.Height - textBounds.Height) / 2;
            else if (align == ImageAlignToText.LeftBottom || align == ImageAlignToText.RightBottom)
                imageBounds.Y = textBounds.Bottom - imageBounds.Height;
            else if (ImageTopAligned(align))
                imageBounds.Y = textBounds.Top - imageBounds.Height - indentBetweenImageAndText;
            else if (ImageBottomAligned(align))
                imageBounds.Y = textBounds.Bottom + indentBetweenImageAndText;
            // A left image ends the indent before the text, for example text X 50, indent 4 and
            // width 16 give X 30.
            if (ImageLeftAligned(align))
                imageBounds.X = textBounds.X - indentBetweenImageAndText - imageBounds.Width;
            else if (ImageRightAligned(align))
                imageBounds.X = textBounds.Right + indentBetweenImageAndText;
            else if (align == ImageAlignToText.TopLeft || align == ImageAlignToText.BottomLeft)
                imageBounds.X = textBounds.X;
            else if (align == ImageAlignToText.TopCenter || align == ImageAlignToText.BottomCenter)
                imageBounds.X = textBounds.X + (textBounds.Width - imageBounds.Width) / 2;
			else if (align == ImageAlignToText.TopRight || align == ImageAlignToText.BottomRight)
				imageBounds.X = textBounds.Right - imageBounds.Width;
			return imageBounds;
		}

		/// <summary>
		/// The returned size is textSize, except when centered text with a left image would run
		/// past the content's right edge and its width is cut.
		/// </summary>
		public static Rectangle CalcTextBounds(Rectangle contentBounds, Size textSize, Size imageSize, ImageAlignToText align, int indentBetweenImageAndText, AppearanceObject textAppearance) {
			Rectangle textBounds = new Rectangle(Point.Empty, textSize);
            if (textAppearance.TextOptions.HAlignment == HorzAlignment.Near) {
                if (ImageLeftAligned(align) && imageSize.Width > 0)
                    textBounds.X = contentBounds.X + imageSize.Width + indentBetweenImageAndText;
                else
                    textBounds.X = contentBounds.X;
            }
            else if (textAppearance.TextOptions.HAlignment == HorzAlignment.Far) {
                if (ImageRightAligned(align) && imageSize.Width > 0)
                    textBounds.X = contentBounds.Right - imageSize.Width - indentBetweenImageAndText - textSize.Width;
                else
                    textBounds.X = contentBounds.Right - textSize.Width;
            }
            else {
                // Covers every horizontal alignment other than Near and Far. The text and a side
                // image are centered as one group, whose width is capped at the content width.
                int widthTextCorrector = textSize.Width;
                int indent = 0;
                if (ImageLeftAligned(align) || ImageRightAligned(align)) {
                    if (imageSize.Width > 0) {
						indent = indentBetweenImageAndText + imageSize.Width;
                        widthTextCorrector = Math.Min(contentBounds.Width, widthTextCorrector + indent);
                    }
                }
                // For example, content X 0 and width 100, text 40, image 16 and indent 4 give a
                // group width of 60 and X 20. A left image then moves the text to X 40, ending at
                // 80.
                textBounds.X = contentBounds.X + (contentBounds.Width - widthTextCorrector) / 2;
                if (ImageLeftAligned(align) && indent > 0) {
					textBounds.X += indent;
					// Any part of the text past the content's right edge is removed from its
					// width. The vertical branch below does no such trimming.
					int countour = textBounds.Right - contentBounds.Right;
                    if (countour > 0)
                        textBounds.Width -= countour;
                }
            }
            if (textAppearance.TextOptions.VAlignment == VertAlignment.Top) {
                if (ImageTopAligned(align) && imageSize.Height > 0)
                    textBounds.Y = contentBounds.Y + imageSize.Height + indentBetweenImageAndText;
                else 
                    textBounds.Y = contentBounds.Y;
            }
            else if (textAppearance.TextOptions.VAlignment == VertAlignment.Bottom) {
                if (ImageBottomAligned(align) && imageSize.Height > 0)
                    textBounds.Y = contentBounds.Bottom - imageSize.Height - indentBetweenImageAndText - textSize.Height;
                else
                    textBounds.Y = contentBounds.Bottom - textSize.Height;
            }
            else {
                // Works like the horizontal centering, but the group height is not capped by the
                // content height.
                int heightTextCorrector = textSize.Height;
                int indent = 0;
                if (ImageTopAligned(align) || ImageBottomAligned(align)) {
                    if (imageSize.Height > 0) {
						indent = indentBetweenImageAndText + imageSize.Height;
						heightTextCorrector += indent;
                    }
                }
                textBounds.Y = contentBounds.Y + (contentBounds.Height - heightTextCorrector) / 2;
                // The indent is nonzero only for a top or bottom image with a height, so only a
                // top image moves the text down.
                if (ImageTopAligned(align))
					textBounds.Y += indent; 
            }
			return textBounds;
		}
	}
}
