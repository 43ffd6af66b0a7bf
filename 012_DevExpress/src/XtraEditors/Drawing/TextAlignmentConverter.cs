/*
 * Converts a vertical and horizontal alignment pair into a single TextAlignment value through a
 * table built once in the static constructor. Default counts as Top vertically and as Near
 * horizontally; Near maps to left and Far to right. Both filling and lookup build keys through
 * CreateKey.
 */
using DevExpress.Utils;
using DevExpress.XtraPrinting;
using System.Collections.Generic;
namespace DevExpress.XtraEditors.Drawing {
	static class TextAlignmentConverter {
		static Dictionary<MultiKey, TextAlignment> dict;
		/// <summary>
		/// All sixteen combinations of the four listed vertical and four listed horizontal values
		/// are added; Add throws on a key equal to an earlier one, so each pair may appear once.
		/// </summary>
		static TextAlignmentConverter() {
			dict = new Dictionary<MultiKey, TextAlignment>();
			dict.Add(CreateKey(VertAlignment.Top, HorzAlignment.Near), TextAlignment.TopLeft);
			dict.Add(CreateKey(VertAlignment.Top, HorzAlignment.Default), TextAlignment.TopLeft);
			dict.Add(CreateKey(VertAlignment.Top, HorzAlignment.Center), TextAlignment.TopCenter);
			dict.Add(CreateKey(VertAlignment.Top, HorzAlignment.Far), TextAlignment.TopRight);
			dict.Add(CreateKey(VertAlignment.Center, HorzAlignment.Near), TextAlignment.MiddleLeft);
			dict.Add(CreateKey(VertAlignment.Center, HorzAlignment.Default), TextAlignment.MiddleLeft);
			dict.Add(CreateKey(VertAlignment.Center, HorzAlignment.Center), TextAlignment.MiddleCenter);
			dict.Add(CreateKey(VertAlignment.Center, HorzAlignment.Far), TextAlignment.MiddleRight);
			dict.Add(CreateKey(VertAlignment.Bottom, HorzAlignment.Near), TextAlignment.BottomLeft);
			dict.Add(CreateKey(VertAlignment.Bottom, HorzAlignment.Default), TextAlignment.BottomLeft);
			dict.Add(CreateKey(VertAlignment.Bottom, HorzAlignment.Center), TextAlignment.BottomCenter);
			dict.Add(CreateKey(VertAlignment.Bottom, HorzAlignment.Far), TextAlignment.BottomRight);
			dict.Add(CreateKey(VertAlignment.Default, HorzAlignment.Near), TextAlignment.TopLeft);
			dict.Add(CreateKey(VertAlignment.Default, HorzAlignment.Default), TextAlignment.TopLeft);
			dict.Add(CreateKey(VertAlignment.Default, HorzAlignment.Center), TextAlignment.TopCenter);
			dict.Add(CreateKey(VertAlignment.Default, HorzAlignment.Far), TextAlignment.TopRight);
		}
		static MultiKey CreateKey(VertAlignment vertAligment, HorzAlignment horzAligment) {
			return new MultiKey(vertAligment, horzAligment);
		}
		/// <summary>
		/// A pair missing from the table returns TopLeft. For example, Default with Far finds
		/// TopRight, and Center with Default finds MiddleLeft.
		/// </summary>
		public static TextAlignment ToTextAlignment(VertAlignment vertAligment, HorzAlignment horzAligment) {
			TextAlignment alignment;
			if(!dict.TryGetValue(CreateKey(vertAligment, horzAligment), out alignment))
				return TextAlignment.TopLeft;
			return alignment;
		}
	}
}
