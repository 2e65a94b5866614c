using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("ABC866DF-7C46-11D3-9F75-00C04F796AAD")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public partial class PointClass : IMoPoint, Point
    {
    }
}
