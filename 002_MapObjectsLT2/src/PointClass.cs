using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [ComImport()]
    [Guid("ABC866DF-7C46-11D3-9F75-00C04F796AAD")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class PointClass : IMoPoint, Point
    {
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig()]
        public virtual extern double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig()]
        public virtual extern Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);
    }
}
