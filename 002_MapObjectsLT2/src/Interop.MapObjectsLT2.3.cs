namespace MapObjectsLT2
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security;

    [ComImport, DefaultMember("_Item"), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("755CF09E-7CD4-11D3-9F75-00C04F796AAD"), ClassInterface(ClassInterfaceType.None)]
    public class PointsClass : IMoPoints, Points
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Point _Item([MarshalAs(UnmanagedType.Struct)] object Item);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Point Item([MarshalAs(UnmanagedType.Struct)] object Item);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
        public virtual extern double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);


        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Offset(double deltaX, double deltaY);


        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        public virtual extern void Reverse();
    }

    [ComImport, DefaultMember("_Parts"), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("755CF09A-7CD4-11D3-9F75-00C04F796AAD"), ClassInterface(ClassInterfaceType.None)]
    public class PolygonClass : IMoPolygon, Polygon
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        public virtual extern double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);
        
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsPointIn([MarshalAs(UnmanagedType.Interface)] Point Point);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern void Offset(double deltaX, double deltaY);
        
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("ABC866DD-7C46-11D3-9F75-00C04F796AAD"), DefaultMember("IMoFields"), ClassInterface(ClassInterfaceType.None)]
    public class RecordsetClass : IMoRecordset, Recordset
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Statistics CalculateStatistics([MarshalAs(UnmanagedType.BStr)] string FieldName);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern void MoveFirst();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern void MoveNext();
        
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void MovePrevious();

    }
    
    [ComImport, Guid("ABC866DB-7C46-11D3-9F75-00C04F796AAD"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class RectangleClass : IMoRectangle, Rectangle
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x12)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11)]
        public virtual extern double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)]
        public virtual extern void Inset(double deltaX, double deltaY);
        
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Intersects([MarshalAs(UnmanagedType.Interface)] Rectangle Rectangle);
        
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsPointIn([MarshalAs(UnmanagedType.Interface)] Point Point);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        public virtual extern void Offset(double deltaX, double deltaY);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        public virtual extern void ScaleRectangle(double scaleFactor);
    }

    [Guid("ABC866D4-7C46-11D3-9F75-00C04F796AAD")]
    public enum SearchMethodConstants: int
    {
      moContainedBy = 8,
      moContaining = 9,
      moExtentOverlap = 0,
      moLineCross = 2,
      moPointInPolygon = 12, // 0x0000000C
      moAreaIntersect = 6,
    }  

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
    
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("755CF0A9-7CD4-11D3-9F75-00C04F796AAD"), DefaultMember("_Item")]
    public class StringsClass : IMoStrings, Strings
    {
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Item([MarshalAs(UnmanagedType.Struct)] object Item);

        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Add([MarshalAs(UnmanagedType.BStr)] string @string);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern int Find([MarshalAs(UnmanagedType.BStr)] string itemName, [Optional, MarshalAs(UnmanagedType.Struct)] object startPos);

        [DispId(0), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string _Item([MarshalAs(UnmanagedType.Struct)] object Item);
    }
    

    [Guid("755CF0A2-7CD4-11D3-9F75-00C04F796AAD")]
    public enum SymbolTypeConstants : int
    {
      moFillSymbol = 2,
      moLineSymbol = 1,
      moPointSymbol = 0,
    }
    

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("755CF0B9-7CD4-11D3-9F75-00C04F796AAD"), ClassInterface(ClassInterfaceType.None)]
    public class TableDescClass : IMoTableDesc, TableDesc
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(4)]
        public virtual extern FieldTypeConstants get_FieldType(short index);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(5)]
        public virtual extern short get_FieldPrecision(short index);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(6)]
        public virtual extern short get_FieldLength(short index);

        [DispId(7), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short get_FieldScale(short index);

    }

    [ComImport, Guid("755CF0A7-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class ValueMapRendererClass : IMoValueMapRenderer, ValueMapRenderer
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Symbol get_Symbol(short index);        
    }   
}
