using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [ComImport()]
    [Guid("ABC866D9-7C46-11D3-9F75-00C04F796AAD")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class MapLayerClass : IMoMapLayer, MapLayer
    {
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig()]
        public virtual extern Recordset SearchExpression([MarshalAs(UnmanagedType.BStr)] string expression);
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig()]
        public virtual extern Recordset SearchByDistance([MarshalAs(UnmanagedType.IDispatch)] object shape, double distance, [MarshalAs(UnmanagedType.BStr)] string expression);
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig()]
        public virtual extern Recordset SearchShape([MarshalAs(UnmanagedType.IDispatch)] object shape, SearchMethodConstants searchMethod, [MarshalAs(UnmanagedType.BStr)] string expression);
    }
}
