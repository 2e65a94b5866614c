/*
 * COM interop declarations: coclass wrappers that carry only attributes and the interfaces they
 * implement, plus int-based enums. Each class pairs an IMo-prefixed interface with a same-named
 * interface. ClassInterfaceType.None stops .NET from generating a class interface, so COM callers
 * reach these objects only through the listed interfaces. The Guid attributes fix each type's COM
 * identity, and DefaultMember names the member that acts as the default member.
 */
namespace MapObjectsLT2
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security;

    [DefaultMember("_Item"), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("755CF09E-7CD4-11D3-9F75-00C04F796AAD"), ClassInterface(ClassInterfaceType.None)]
    public partial class PointsClass : IMoPoints, Points
    {
    }

    [DefaultMember("_Parts"), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("755CF09A-7CD4-11D3-9F75-00C04F796AAD"), ClassInterface(ClassInterfaceType.None)]
    public partial class PolygonClass : IMoPolygon, Polygon
    {
    }

    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("ABC866DD-7C46-11D3-9F75-00C04F796AAD"), DefaultMember("IMoFields"), ClassInterface(ClassInterfaceType.None)]
    public partial class RecordsetClass : IMoRecordset, Recordset
    {
    }
    
    [Guid("ABC866DB-7C46-11D3-9F75-00C04F796AAD"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public partial class RectangleClass : IMoRectangle, Rectangle
    {
    }

    /// <summary>
    /// Each member's value comes from its explicit assignment, not its position, so reordering
    /// members is harmless but changing a number alters what the interop call passes.
    /// </summary>
    [Guid("ABC866D4-7C46-11D3-9F75-00C04F796AAD")]
    public enum SearchMethodConstants: int
    {
      moContainedBy = 8,
      moContaining = 9,
      moExtentOverlap = 0,
      moLineCross = 2,
      /// <summary>
      /// The hex note restates the same value, 12.
      /// </summary>
      moPointInPolygon = 12, // 0x0000000C
      moAreaIntersect = 6,
    }  

    /// <summary>
    /// Values run from 21 to 26 with no gaps, and the members are listed out of numeric order.
    /// </summary>
    [Guid("ABC866D6-7C46-11D3-9F75-00C04F796AAD")]
    public enum ShapeTypeConstants: int
    {
      moShapeTypeEllipse = 26, // 0x0000001A
      moShapeTypeLine = 22,
      moShapeTypeMultipoint = 24, // 0x00000018
      moShapeTypePoint = 21,
      moShapeTypePolygon = 23,
      moShapeTypeRectangle = 25, // 0x00000019
    }
    
    [TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("755CF0A9-7CD4-11D3-9F75-00C04F796AAD"), DefaultMember("_Item")]
    public partial class StringsClass : IMoStrings, Strings
    {
    }
    

    /// <summary>
    /// Values run from 0 to 2, and the members are listed in descending order.
    /// </summary>
    [Guid("755CF0A2-7CD4-11D3-9F75-00C04F796AAD")]
    public enum SymbolTypeConstants : int
    {
      moFillSymbol = 2,
      moLineSymbol = 1,
      moPointSymbol = 0,
    }
    

    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("755CF0B9-7CD4-11D3-9F75-00C04F796AAD"), ClassInterface(ClassInterfaceType.None)]
    public partial class TableDescClass : IMoTableDesc, TableDesc
    {
    }

    [Guid("755CF0A7-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public partial class ValueMapRendererClass : IMoValueMapRenderer, ValueMapRenderer
    {
    }   
}
