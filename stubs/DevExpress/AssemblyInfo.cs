// Stand-in for the DevExpress library: AssemblyInfo (assembly names that attributes of the parts' own DevExpress files name).


public static class AssemblyInfo
{
    public const string SRAssemblyDesign = "DevExpress.Design";
}
