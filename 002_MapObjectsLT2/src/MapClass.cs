#pragma warning disable CS1591
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("230F6F39-5B15-11D3-9F65-00C04F796AAD")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("MapObjectsLT2._DMapEvents\0\0")]
    [DefaultMember("_Layers")]
    public partial class MapClass : _DMap, Map, _DMapEvents_Event
    {
    }
}
