/*
 * Reads a sparkline's series and point colors from the current skin once, at construction.
 * UpdateColor then switches the main series color between a normal shade and a cell-selected
 * shade. When there is no skin provider or skin, every color stays Color.Empty and SkinName stays
 * null.
 */
namespace DevExpress.XtraEditors.Native {
	using DevExpress.Skins;
	using DevExpress.Sparkline.Core;
	using System;
	using System.Drawing;
	public class SparklineEditAppearanceProvider : ISparklineAppearanceProvider {
		readonly Color _colorNormal;
		readonly Color _colorCellSelected;
		/// <summary>
		/// False when the skin defines no cell-selected color, in which case UpdateColor leaves
		/// Color untouched.
		/// </summary>
		readonly bool hasColorCellSelected;
		public Color Color { get; private set; }
		public Color EndPointColor { get; private set; }
		public Color MarkerColor { get; private set; }
		public Color MaxPointColor { get; private set; }
		public Color MinPointColor { get; private set; }
		public Color NegativePointColor { get; private set; }
		public Color StartPointColor { get; private set; }
		public string SkinName { get; private set; }

        public SparklineEditAppearanceProvider(ISkinProvider skinProvider) {
            // Returning early also leaves hasColorCellSelected false, so later UpdateColor calls
            // do nothing.
            if(skinProvider == null)
                return;
            Skin skin = SparklineSkins.GetSkin(skinProvider);  
            if(skin == null)
                return;

            SkinName = skinProvider.SkinName;
            _colorNormal = skin.Colors.GetColor(SparklineSkins.Color);
            hasColorCellSelected = skin.Colors.Contains(SparklineSkins.ColorCellSelected);
            // Without a dedicated entry, the selected shade falls back to the normal color.
            _colorCellSelected = hasColorCellSelected ? skin.Colors.GetColor(SparklineSkins.ColorCellSelected) : skin.Colors.GetColor(SparklineSkins.Color);
            Color = skin.Colors.GetColor(SparklineSkins.Color);
            EndPointColor = skin.Colors.GetColor(SparklineSkins.ColorEndPoint);
            MarkerColor = skin.Colors.GetColor(SparklineSkins.ColorMarker);
            MaxPointColor = skin.Colors.GetColor(SparklineSkins.ColorMaxPoint);
            MinPointColor = skin.Colors.GetColor(SparklineSkins.ColorMinPoint);
            NegativePointColor = skin.Colors.GetColor(SparklineSkins.ColorNegativePoint);
            StartPointColor = skin.Colors.GetColor(SparklineSkins.ColorStartPoint);
        }
		public void UpdateColor(bool isCellSelected) {
			if(!hasColorCellSelected)
				return;
			Color = isCellSelected ? _colorCellSelected : _colorNormal;
		}
	}
}
