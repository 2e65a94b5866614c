using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("755CF0AD-7CD4-11D3-9F75-00C04F796AAD")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    public partial class ClassBreaksRendererClass : IMoClassBreaksRenderer, ClassBreaksRenderer
    {
    }
}
