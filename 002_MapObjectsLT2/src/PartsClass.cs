using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("755CF0BC-7CD4-11D3-9F75-00C04F796AAD")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("_Item")]
    public partial class PartsClass : IMoParts, Parts
    {
    }
}
