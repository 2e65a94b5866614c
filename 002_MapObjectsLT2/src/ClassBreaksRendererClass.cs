using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("755CF0AD-7CD4-11D3-9F75-00C04F796AAD")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    [ComImport]
    public class ClassBreaksRendererClass : IMoClassBreaksRenderer, ClassBreaksRenderer
    {
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual Symbol get_Symbol(short index);
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        public extern virtual void set_Symbol(short index, [MarshalAs(UnmanagedType.Interface)] Symbol p1);
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public extern virtual void RampColors([ComAliasName("stdole.OLE_COLOR")] uint startColor, [ComAliasName("stdole.OLE_COLOR")] uint endColor);
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public extern virtual void SizeSymbols(short startSize, short endSize);
    }
}
