// Stand-in for GMap.NET: the customised build's numbered WMS/WMTS providers, whose server address (and
// WMTS server letters) the program sets from its settings. There is no network access here: like every
// provider of this stand-in they only name a tile set (tiles from GMAP_TILE_FOLDER, by MapTag).
namespace GMap.NET.MapProviders
{
    /// <summary>
    /// Declares two abstract provider bases that add only settable server properties, an address
    /// for both and also server letters for the WMTS one, and then fifty numbered providers: thirty
    /// WMS layers, five WMS maps, ten WMTS layers and five WMTS maps. Each provider gets its
    /// Instance from GetInstance, and a matching static field of GMapProviders exposes it again. A
    /// fixed Name string is the only member a provider adds, so the Name is all that tells them
    /// apart. Nothing in this file reads the server properties. In this stub they are plain
    /// auto-properties with no check on what is set.
    /// </summary>
    public abstract class CustomWMSProviderBase : GMapProvider
    {
        public string CustomServerUrl { get; set; }
    }

    public abstract class CustomWMTSProviderBase : GMapProvider
    {
        public string CustomServerUrl { get; set; }
        public string CustomServerLetters { get; set; }
    }

    public class CustomWMSLayerProvider1 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider1 Instance = GetInstance<CustomWMSLayerProvider1>();
        public override string Name { get { return "CustomWMSLayer1"; } }
    }
    public class CustomWMSLayerProvider2 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider2 Instance = GetInstance<CustomWMSLayerProvider2>();
        public override string Name { get { return "CustomWMSLayer2"; } }
    }
    public class CustomWMSLayerProvider3 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider3 Instance = GetInstance<CustomWMSLayerProvider3>();
        public override string Name { get { return "CustomWMSLayer3"; } }
    }
    public class CustomWMSLayerProvider4 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider4 Instance = GetInstance<CustomWMSLayerProvider4>();
        public override string Name { get { return "CustomWMSLayer4"; } }
    }
    public class CustomWMSLayerProvider5 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider5 Instance = GetInstance<CustomWMSLayerProvider5>();
        public override string Name { get { return "CustomWMSLayer5"; } }
    }
    public class CustomWMSLayerProvider6 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider6 Instance = GetInstance<CustomWMSLayerProvider6>();
        public override string Name { get { return "CustomWMSLayer6"; } }
    }
    public class CustomWMSLayerProvider7 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider7 Instance = GetInstance<CustomWMSLayerProvider7>();
        public override string Name { get { return "CustomWMSLayer7"; } }
    }
    public class CustomWMSLayerProvider8 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider8 Instance = GetInstance<CustomWMSLayerProvider8>();
        public override string Name { get { return "CustomWMSLayer8"; } }
    }
    public class CustomWMSLayerProvider9 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider9 Instance = GetInstance<CustomWMSLayerProvider9>();
        public override string Name { get { return "CustomWMSLayer9"; } }
    }
    public class CustomWMSLayerProvider10 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider10 Instance = GetInstance<CustomWMSLayerProvider10>();
        public override string Name { get { return "CustomWMSLayer10"; } }
    }
    public class CustomWMSLayerProvider11 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider11 Instance = GetInstance<CustomWMSLayerProvider11>();
        public override string Name { get { return "CustomWMSLayer11"; } }
    }
    public class CustomWMSLayerProvider12 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider12 Instance = GetInstance<CustomWMSLayerProvider12>();
        public override string Name { get { return "CustomWMSLayer12"; } }
    }
    public class CustomWMSLayerProvider13 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider13 Instance = GetInstance<CustomWMSLayerProvider13>();
        public override string Name { get { return "CustomWMSLayer13"; } }
    }
    public class CustomWMSLayerProvider14 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider14 Instance = GetInstance<CustomWMSLayerProvider14>();
        public override string Name { get { return "CustomWMSLayer14"; } }
    }
    public class CustomWMSLayerProvider15 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider15 Instance = GetInstance<CustomWMSLayerProvider15>();
        public override string Name { get { return "CustomWMSLayer15"; } }
    }
    public class CustomWMSLayerProvider16 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider16 Instance = GetInstance<CustomWMSLayerProvider16>();
        public override string Name { get { return "CustomWMSLayer16"; } }
    }
    public class CustomWMSLayerProvider17 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider17 Instance = GetInstance<CustomWMSLayerProvider17>();
        public override string Name { get { return "CustomWMSLayer17"; } }
    }
    public class CustomWMSLayerProvider18 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider18 Instance = GetInstance<CustomWMSLayerProvider18>();
        public override string Name { get { return "CustomWMSLayer18"; } }
    }
    public class CustomWMSLayerProvider19 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider19 Instance = GetInstance<CustomWMSLayerProvider19>();
        public override string Name { get { return "CustomWMSLayer19"; } }
    }
    public class CustomWMSLayerProvider20 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider20 Instance = GetInstance<CustomWMSLayerProvider20>();
        public override string Name { get { return "CustomWMSLayer20"; } }
    }
    public class CustomWMSLayerProvider21 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider21 Instance = GetInstance<CustomWMSLayerProvider21>();
        public override string Name { get { return "CustomWMSLayer21"; } }
    }
    public class CustomWMSLayerProvider22 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider22 Instance = GetInstance<CustomWMSLayerProvider22>();
        public override string Name { get { return "CustomWMSLayer22"; } }
    }
    public class CustomWMSLayerProvider23 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider23 Instance = GetInstance<CustomWMSLayerProvider23>();
        public override string Name { get { return "CustomWMSLayer23"; } }
    }
    public class CustomWMSLayerProvider24 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider24 Instance = GetInstance<CustomWMSLayerProvider24>();
        public override string Name { get { return "CustomWMSLayer24"; } }
    }
    public class CustomWMSLayerProvider25 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider25 Instance = GetInstance<CustomWMSLayerProvider25>();
        public override string Name { get { return "CustomWMSLayer25"; } }
    }
    public class CustomWMSLayerProvider26 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider26 Instance = GetInstance<CustomWMSLayerProvider26>();
        public override string Name { get { return "CustomWMSLayer26"; } }
    }
    public class CustomWMSLayerProvider27 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider27 Instance = GetInstance<CustomWMSLayerProvider27>();
        public override string Name { get { return "CustomWMSLayer27"; } }
    }
    public class CustomWMSLayerProvider28 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider28 Instance = GetInstance<CustomWMSLayerProvider28>();
        public override string Name { get { return "CustomWMSLayer28"; } }
    }
    public class CustomWMSLayerProvider29 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider29 Instance = GetInstance<CustomWMSLayerProvider29>();
        public override string Name { get { return "CustomWMSLayer29"; } }
    }
    public class CustomWMSLayerProvider30 : CustomWMSProviderBase
    {
        public static readonly CustomWMSLayerProvider30 Instance = GetInstance<CustomWMSLayerProvider30>();
        public override string Name { get { return "CustomWMSLayer30"; } }
    }
    public class CustomWMSMapProvider1 : CustomWMSProviderBase
    {
        public static readonly CustomWMSMapProvider1 Instance = GetInstance<CustomWMSMapProvider1>();
        public override string Name { get { return "CustomWMSMap1"; } }
    }
    public class CustomWMSMapProvider2 : CustomWMSProviderBase
    {
        public static readonly CustomWMSMapProvider2 Instance = GetInstance<CustomWMSMapProvider2>();
        public override string Name { get { return "CustomWMSMap2"; } }
    }
    public class CustomWMSMapProvider3 : CustomWMSProviderBase
    {
        public static readonly CustomWMSMapProvider3 Instance = GetInstance<CustomWMSMapProvider3>();
        public override string Name { get { return "CustomWMSMap3"; } }
    }
    public class CustomWMSMapProvider4 : CustomWMSProviderBase
    {
        public static readonly CustomWMSMapProvider4 Instance = GetInstance<CustomWMSMapProvider4>();
        public override string Name { get { return "CustomWMSMap4"; } }
    }
    public class CustomWMSMapProvider5 : CustomWMSProviderBase
    {
        public static readonly CustomWMSMapProvider5 Instance = GetInstance<CustomWMSMapProvider5>();
        public override string Name { get { return "CustomWMSMap5"; } }
    }
    public class CustomWMTSLayerProvider1 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider1 Instance = GetInstance<CustomWMTSLayerProvider1>();
        public override string Name { get { return "CustomWMTSLayer1"; } }
    }
    public class CustomWMTSLayerProvider2 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider2 Instance = GetInstance<CustomWMTSLayerProvider2>();
        public override string Name { get { return "CustomWMTSLayer2"; } }
    }
    public class CustomWMTSLayerProvider3 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider3 Instance = GetInstance<CustomWMTSLayerProvider3>();
        public override string Name { get { return "CustomWMTSLayer3"; } }
    }
    public class CustomWMTSLayerProvider4 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider4 Instance = GetInstance<CustomWMTSLayerProvider4>();
        public override string Name { get { return "CustomWMTSLayer4"; } }
    }
    public class CustomWMTSLayerProvider5 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider5 Instance = GetInstance<CustomWMTSLayerProvider5>();
        public override string Name { get { return "CustomWMTSLayer5"; } }
    }
    public class CustomWMTSLayerProvider6 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider6 Instance = GetInstance<CustomWMTSLayerProvider6>();
        public override string Name { get { return "CustomWMTSLayer6"; } }
    }
    public class CustomWMTSLayerProvider7 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider7 Instance = GetInstance<CustomWMTSLayerProvider7>();
        public override string Name { get { return "CustomWMTSLayer7"; } }
    }
    public class CustomWMTSLayerProvider8 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider8 Instance = GetInstance<CustomWMTSLayerProvider8>();
        public override string Name { get { return "CustomWMTSLayer8"; } }
    }
    public class CustomWMTSLayerProvider9 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider9 Instance = GetInstance<CustomWMTSLayerProvider9>();
        public override string Name { get { return "CustomWMTSLayer9"; } }
    }
    public class CustomWMTSLayerProvider10 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSLayerProvider10 Instance = GetInstance<CustomWMTSLayerProvider10>();
        public override string Name { get { return "CustomWMTSLayer10"; } }
    }
    public class CustomWMTSMapProvider1 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSMapProvider1 Instance = GetInstance<CustomWMTSMapProvider1>();
        public override string Name { get { return "CustomWMTSMap1"; } }
    }
    public class CustomWMTSMapProvider2 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSMapProvider2 Instance = GetInstance<CustomWMTSMapProvider2>();
        public override string Name { get { return "CustomWMTSMap2"; } }
    }
    public class CustomWMTSMapProvider3 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSMapProvider3 Instance = GetInstance<CustomWMTSMapProvider3>();
        public override string Name { get { return "CustomWMTSMap3"; } }
    }
    public class CustomWMTSMapProvider4 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSMapProvider4 Instance = GetInstance<CustomWMTSMapProvider4>();
        public override string Name { get { return "CustomWMTSMap4"; } }
    }
    public class CustomWMTSMapProvider5 : CustomWMTSProviderBase
    {
        public static readonly CustomWMTSMapProvider5 Instance = GetInstance<CustomWMTSMapProvider5>();
        public override string Name { get { return "CustomWMTSMap5"; } }
    }

    public static partial class GMapProviders
    {
        public static readonly CustomWMSLayerProvider1 CustomWMSLayer1 = CustomWMSLayerProvider1.Instance;
        public static readonly CustomWMSLayerProvider2 CustomWMSLayer2 = CustomWMSLayerProvider2.Instance;
        public static readonly CustomWMSLayerProvider3 CustomWMSLayer3 = CustomWMSLayerProvider3.Instance;
        public static readonly CustomWMSLayerProvider4 CustomWMSLayer4 = CustomWMSLayerProvider4.Instance;
        public static readonly CustomWMSLayerProvider5 CustomWMSLayer5 = CustomWMSLayerProvider5.Instance;
        public static readonly CustomWMSLayerProvider6 CustomWMSLayer6 = CustomWMSLayerProvider6.Instance;
        public static readonly CustomWMSLayerProvider7 CustomWMSLayer7 = CustomWMSLayerProvider7.Instance;
        public static readonly CustomWMSLayerProvider8 CustomWMSLayer8 = CustomWMSLayerProvider8.Instance;
        public static readonly CustomWMSLayerProvider9 CustomWMSLayer9 = CustomWMSLayerProvider9.Instance;
        public static readonly CustomWMSLayerProvider10 CustomWMSLayer10 = CustomWMSLayerProvider10.Instance;
        public static readonly CustomWMSLayerProvider11 CustomWMSLayer11 = CustomWMSLayerProvider11.Instance;
        public static readonly CustomWMSLayerProvider12 CustomWMSLayer12 = CustomWMSLayerProvider12.Instance;
        public static readonly CustomWMSLayerProvider13 CustomWMSLayer13 = CustomWMSLayerProvider13.Instance;
        public static readonly CustomWMSLayerProvider14 CustomWMSLayer14 = CustomWMSLayerProvider14.Instance;
        public static readonly CustomWMSLayerProvider15 CustomWMSLayer15 = CustomWMSLayerProvider15.Instance;
        public static readonly CustomWMSLayerProvider16 CustomWMSLayer16 = CustomWMSLayerProvider16.Instance;
        public static readonly CustomWMSLayerProvider17 CustomWMSLayer17 = CustomWMSLayerProvider17.Instance;
        public static readonly CustomWMSLayerProvider18 CustomWMSLayer18 = CustomWMSLayerProvider18.Instance;
        public static readonly CustomWMSLayerProvider19 CustomWMSLayer19 = CustomWMSLayerProvider19.Instance;
        public static readonly CustomWMSLayerProvider20 CustomWMSLayer20 = CustomWMSLayerProvider20.Instance;
        public static readonly CustomWMSLayerProvider21 CustomWMSLayer21 = CustomWMSLayerProvider21.Instance;
        public static readonly CustomWMSLayerProvider22 CustomWMSLayer22 = CustomWMSLayerProvider22.Instance;
        public static readonly CustomWMSLayerProvider23 CustomWMSLayer23 = CustomWMSLayerProvider23.Instance;
        public static readonly CustomWMSLayerProvider24 CustomWMSLayer24 = CustomWMSLayerProvider24.Instance;
        public static readonly CustomWMSLayerProvider25 CustomWMSLayer25 = CustomWMSLayerProvider25.Instance;
        public static readonly CustomWMSLayerProvider26 CustomWMSLayer26 = CustomWMSLayerProvider26.Instance;
        public static readonly CustomWMSLayerProvider27 CustomWMSLayer27 = CustomWMSLayerProvider27.Instance;
        public static readonly CustomWMSLayerProvider28 CustomWMSLayer28 = CustomWMSLayerProvider28.Instance;
        public static readonly CustomWMSLayerProvider29 CustomWMSLayer29 = CustomWMSLayerProvider29.Instance;
        public static readonly CustomWMSLayerProvider30 CustomWMSLayer30 = CustomWMSLayerProvider30.Instance;
        public static readonly CustomWMSMapProvider1 CustomWMSMap1 = CustomWMSMapProvider1.Instance;
        public static readonly CustomWMSMapProvider2 CustomWMSMap2 = CustomWMSMapProvider2.Instance;
        public static readonly CustomWMSMapProvider3 CustomWMSMap3 = CustomWMSMapProvider3.Instance;
        public static readonly CustomWMSMapProvider4 CustomWMSMap4 = CustomWMSMapProvider4.Instance;
        public static readonly CustomWMSMapProvider5 CustomWMSMap5 = CustomWMSMapProvider5.Instance;
        public static readonly CustomWMTSLayerProvider1 CustomWMTSLayer1 = CustomWMTSLayerProvider1.Instance;
        public static readonly CustomWMTSLayerProvider2 CustomWMTSLayer2 = CustomWMTSLayerProvider2.Instance;
        public static readonly CustomWMTSLayerProvider3 CustomWMTSLayer3 = CustomWMTSLayerProvider3.Instance;
        public static readonly CustomWMTSLayerProvider4 CustomWMTSLayer4 = CustomWMTSLayerProvider4.Instance;
        public static readonly CustomWMTSLayerProvider5 CustomWMTSLayer5 = CustomWMTSLayerProvider5.Instance;
        public static readonly CustomWMTSLayerProvider6 CustomWMTSLayer6 = CustomWMTSLayerProvider6.Instance;
        public static readonly CustomWMTSLayerProvider7 CustomWMTSLayer7 = CustomWMTSLayerProvider7.Instance;
        public static readonly CustomWMTSLayerProvider8 CustomWMTSLayer8 = CustomWMTSLayerProvider8.Instance;
        public static readonly CustomWMTSLayerProvider9 CustomWMTSLayer9 = CustomWMTSLayerProvider9.Instance;
        public static readonly CustomWMTSLayerProvider10 CustomWMTSLayer10 = CustomWMTSLayerProvider10.Instance;
        public static readonly CustomWMTSMapProvider1 CustomWMTSMap1 = CustomWMTSMapProvider1.Instance;
        public static readonly CustomWMTSMapProvider2 CustomWMTSMap2 = CustomWMTSMapProvider2.Instance;
        public static readonly CustomWMTSMapProvider3 CustomWMTSMap3 = CustomWMTSMapProvider3.Instance;
        public static readonly CustomWMTSMapProvider4 CustomWMTSMap4 = CustomWMTSMapProvider4.Instance;
        public static readonly CustomWMTSMapProvider5 CustomWMTSMap5 = CustomWMTSMapProvider5.Instance;
    }
}
