/*
 * Declares managed views of COM dispatch interfaces, creatable classes and enumerations so .NET
 * code can call a type library's rectangle, string-collection, table-description and
 * value-map-renderer objects. Each interface is marked ComImport with InterfaceIsIDispatch, so
 * calls are sent through IDispatch, using the DispId values as member identifiers. Method bodies
 * come from the runtime (InternalCall, MethodCodeType.Runtime), not from C#. The partial classes
 * bind class GUIDs to their interfaces without generating a class interface. The enum values are
 * integers that cross the COM boundary unchanged.
 */
#pragma warning disable CS1591

namespace MapObjectsLT2 {
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The GUID must equal the interface ID in the type library, or casts from COM objects fail;
    /// 4096 is TypeLibTypeFlags.FDispatchable.
    /// </summary>
    [ComImportAttribute()]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [GuidAttribute("ABC866DA-7C46-11D3-9F75-00C04F796AAD")]
    [TypeLibTypeAttribute(4096)]
    public interface IMoRectangle {
        
        /// <summary>
        /// Each DispId is the identifier passed to IDispatch::Invoke, so changing 12 here would
        /// route the call to a different member of the COM object.
        /// </summary>
        [DispIdAttribute(12)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void ScaleRectangle(double scaleFactor);
        
        [DispIdAttribute(13)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void Offset(double deltaX, double deltaY);
        
        [DispIdAttribute(14)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void Inset(double deltaX, double deltaY);
        
        /// <summary>
        /// The argument is passed as an interface pointer to the COM point object, not as a copied
        /// value.
        /// </summary>
        [DispIdAttribute(15)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        bool IsPointIn([MarshalAs(UnmanagedType.Interface)] Point Point);
        
        [DispIdAttribute(16)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        bool Intersects([MarshalAs(UnmanagedType.Interface)] Rectangle Rectangle);
        
        /// <summary>
        /// The shape is passed as a plain IDispatch object, so any dispatch-capable shape can be
        /// given and its kind is checked on the COM side.
        /// </summary>
        [DispIdAttribute(17)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);

        /// <summary>
        /// The result comes back as an interface pointer to a Points collection.
        /// </summary>
        [DispIdAttribute(18)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        [return: MarshalAs(UnmanagedType.Interface)]
        Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);
        /// <summary>
        /// Left, Right, Top and Bottom can be set; Width, Height and Center have getters only.
        /// </summary>
        double Left { get; set; }
        double Right { get; set; }
        double Top { get; set; }
        double Bottom { get; set; }
        double Width { get; }
        double Height { get; }
        Point Center { get; }
    }
    
    [ComImportAttribute()]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [GuidAttribute("755CF0A8-7CD4-11D3-9F75-00C04F796AAD")]
    [DefaultMemberAttribute("_Item")]
    [TypeLibTypeAttribute(4096)]
    public interface IMoStrings {
        
        /// <summary>
        /// The key is marshaled as a VARIANT (UnmanagedType.Struct on object), so the same method
        /// can take either a number or a string.
        /// </summary>
        [DispIdAttribute(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Item([MarshalAs(UnmanagedType.Struct)] object Item);

        /// <summary>
        /// The string is marshaled as a BSTR, and the result reports whether the add succeeded.
        /// </summary>
        [DispIdAttribute(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        bool Add([MarshalAs(UnmanagedType.BStr)] string @string);
        
        [DispIdAttribute(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void Clear();
        
        /// <summary>
        /// Because startPos is marked Optional, callers can leave it out and the COM side picks its
        /// own start position.
        /// </summary>
        [DispIdAttribute(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        int Find([MarshalAs(UnmanagedType.BStr)] string itemName, [Optional, MarshalAs(UnmanagedType.Struct)] object startPos);
        
        /// <summary>
        /// DispId 0 is DISPID_VALUE, the default member named by DefaultMember("_Item"); 64 marks
        /// it hidden, and its signature matches Item.
        /// </summary>
        [DispIdAttribute(0)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFuncAttribute(64)]
        [PreserveSig()]
        [return: MarshalAs(UnmanagedType.BStr)]
        string _Item([MarshalAs(UnmanagedType.Struct)] object Item);
        int Count { get; }
    }

    [ComImportAttribute()]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [GuidAttribute("755CF0B8-7CD4-11D3-9F75-00C04F796AAD")]
    [TypeLibTypeAttribute(4096)]
    public interface IMoTableDesc {
        
        /// <summary>
        /// SpecialName marks these as the getters of indexed COM properties, which C# cannot
        /// declare directly, so each one takes the field index as a short.
        /// </summary>
        [DispIdAttribute(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [PreserveSig()]
        FieldTypeConstants get_FieldType(short index);
        
        [DispIdAttribute(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [PreserveSig()]
        short get_FieldPrecision(short index);
        
        [DispIdAttribute(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [PreserveSig()]
        short get_FieldLength(short index);
        
        [DispIdAttribute(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [PreserveSig()]
        short get_FieldScale(short index);
        /// <summary>
        /// FieldCount gives the number of field indexes that the indexed getters above accept.
        /// </summary>
        short FieldCount { get; }
        Indexed<string> FieldName { get; }
        Indexed<FieldTypeConstants> FieldType { get; }
    }
    
    [ComImportAttribute()]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [GuidAttribute("755CF0A6-7CD4-11D3-9F75-00C04F796AAD")]
    [TypeLibTypeAttribute(4096)]
    public interface IMoValueMapRenderer {
        
        /// <summary>
        /// This is the indexed getter behind the Symbol property, returning the symbol interface
        /// stored at the given value index.
        /// </summary>
        [DispIdAttribute(10)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [PreserveSig()]
        [return: MarshalAs(UnmanagedType.Interface)]
        Symbol get_Symbol(short index);
        Indexed<Symbol> Symbol { get; }
        Symbol DefaultSymbol { get; }
        /// <summary>
        /// ValueCount can be set, which gives the renderer the number of value and symbol slots
        /// that Value and Symbol expose by index.
        /// </summary>
        short ValueCount { get; set; }
        string Field { get; set; }
        SymbolTypeConstants SymbolType { get; set; }
        Indexed<string> Value { get; }
        bool UseDefault { get; set; }
    }
    
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [GuidAttribute("755CF0C1-7CD4-11D3-9F75-00C04F796AAD")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public partial class LabelPlacerClass : IMoLabelPlacer, LabelPlacer {
    }
    
    /// <summary>
    /// The GUID and the integer values must match the type library, because values travel across
    /// COM as plain integers.
    /// </summary>
    [GuidAttribute("412DAF14-6244-11D3-9F69-00C04F796AAD")]
    public enum LayerTypeConstants {
        
        moMapLayer = 0,
        
        moImageLayer = 1,
    }
    
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [GuidAttribute("412DAF13-6244-11D3-9F69-00C04F796AAD")]
    [DefaultMemberAttribute("_Item")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public partial class LayersClass : IMoLayers, Layers {
    }
    
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [GuidAttribute("755CF09C-7CD4-11D3-9F75-00C04F796AAD")]
    [DefaultMemberAttribute("_Parts")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public partial class LineClass : IMoLine, Line {
    }
    
    /// <summary>
    /// The values run from 0 to 4 in order, and each line style is sent to COM as that integer.
    /// </summary>
    [GuidAttribute("755CF0A1-7CD4-11D3-9F75-00C04F796AAD")]
    public enum LineStyleConstants {
        
        moSolidLine = 0,
        
        moDashLine = 1,
        
        moDotLine = 2,
        
        moDashDotLine = 3,
        
        moDashDotDotLine = 4,
    }
}
#pragma warning restore CS1591
