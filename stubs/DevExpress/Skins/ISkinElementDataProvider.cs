// Stand-in for the DevExpress library: DevExpress.Skins.ISkinElementDataProvider.
using System;

namespace DevExpress.Skins
{
    public interface ISkinElementDataProvider
    {
        SkinProductId ProductId { get; }
        string ElementName { get; }
    }
}
