/*
 * Declares COM interop types for map layers, shapes, renderers, label placement and records: enums
 * whose integer values cross to the COM component, creatable coclass wrappers, and dispatch
 * interfaces. The interfaces return one another's types. Layer searches return Recordset,
 * Recordset exposes Fields and TableDesc, and shapes expose Extent as a Rectangle. Most shapes
 * also accept any shape object for DistanceTo or GetCrossings and get Points back. No member has a
 * managed body: methods marked InternalCall with MethodCodeType.Runtime are carried out by the
 * runtime's COM marshaling, so behavior lives in the registered component.
 */
namespace MapObjectsLT2
{
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;

    /// <summary>
    /// The Guid ties this enum to its type library definition. The two values use separate bits (1
    /// and 2), so a combined value of 3 holds both, but the enum has no Flags attribute, so such a
    /// value needs an explicit cast.
    /// </summary>
    [Guid("ABC866CF-7C46-11D3-9F75-00C04F796AAD")]
    public enum DrawFlags
    {
        moNoBackground = 1,
        moClipToExtent = 2
    }

    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("755CF0B4-7CD4-11D3-9F75-00C04F796AAD"), ClassInterface(ClassInterfaceType.None)]
    public partial class EllipseClass : IMoEllipse, Ellipse
    {
    }

    /// <summary>
    /// The members have no explicit values and so number from 0 in declaration order: moExportEMF
    /// is 0 and moExportClipboardBMP is 3. Reordering or inserting members changes the integers the
    /// component receives.
    /// </summary>
    [Guid("ABC866D5-7C46-11D3-9F75-00C04F796AAD")]
    public enum ExportMapConstants
    {
        moExportEMF,
        moExportBMP,
        moExportClipboardEMF,
        moExportClipboardBMP
    }

    /// <summary>
    /// Values are explicit and not contiguous, so a field type must not be derived by counting or
    /// by arithmetic on neighbours.
    /// </summary>
    [Guid("ABC866D7-7C46-11D3-9F75-00C04F796AAD")]
    public enum FieldTypeConstants
    {
        /// <summary>
        /// moNone has no initializer and, as the first member, takes the value 0.
        /// </summary>
        moNone,
        /// <summary>
        /// The scalar values 3, 5, 7, 8 and 11 equal the VarEnum codes VT_I4, VT_R8, VT_DATE,
        /// VT_BSTR and VT_BOOL.
        /// </summary>
        moLong = 3,
        moDouble = 5,
        moDate = 7,
        moString = 8,
        moBoolean = 11,
        /// <summary>
        /// The geometry types sit in a consecutive block, 0x15 to 0x18 (21 to 24), above every
        /// scalar value.
        /// </summary>
        moPoint = 0x15,
        moLine = 0x16,
        moPolygon = 0x17,
        moPoints = 0x18
    }

    [Guid("755CF096-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public partial class FieldsClass : IMoFields, Fields
    {
    }

    /// <summary>
    /// The values are implicit and run from 0 for moSolidFill to 10 for moDarkGrayFill; for
    /// example, moLightGrayFill is 8. Their order must match the component's numbering.
    /// </summary>
    [Guid("755CF09F-7CD4-11D3-9F75-00C04F796AAD")]
    public enum FillStyleConstants
    {
        moSolidFill,
        moTransparentFill,
        moHorizontalFill,
        moVerticalFill,
        moUpwardDiagonalFill,
        moDownwardDiagonalFill,
        moCrossFill,
        moDiagonalCrossFill,
        moLightGrayFill,
        moGrayFill,
        moDarkGrayFill
    }

    [Guid("755CF0BF-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public partial class GroupRendererClass : IMoGroupRenderer, GroupRenderer
    {
    }

    /// <summary>
    /// ComImport with InterfaceIsIDispatch makes every call late-bound: the runtime invokes the
    /// member through IDispatch using its DispId, not through a vtable slot.
    /// </summary>
    [Guid("755CF0AC-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType((short) 0x1000), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface IMoClassBreaksRenderer
    {
        /// <summary>
        /// get_Symbol and set_Symbol share DispId 8 because they are the get and put halves of one
        /// indexed COM property. SpecialName marks them as accessors. The short index limits
        /// positions to −32768 through 32767, and the component decides which of those are valid.
        /// </summary>
        [SpecialName, DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig] [return: MarshalAs(UnmanagedType.Interface)]
        Symbol get_Symbol(short index);
        /// <summary>
        /// The symbol goes across as an interface pointer, not as a plain IDispatch object.
        /// </summary>
        [DispId(8), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_Symbol(short index, [MarshalAs(UnmanagedType.Interface)] Symbol p1);
        /// <summary>
        /// Both colors are 32-bit unsigned values tagged with the OLE_COLOR alias, so type library
        /// tools see them as colors rather than plain integers.
        /// </summary>
        [DispId(5), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RampColors([ComAliasName("stdole.OLE_COLOR")] uint startColor, [ComAliasName("stdole.OLE_COLOR")] uint endColor);
        /// <summary>
        /// Sizes are passed as short, so values outside the 16-bit signed range cannot be
        /// expressed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6), PreserveSig]
        void SizeSymbols(short startSize, short endSize);
        Indexed<Symbol> Symbol { get; }
        short BreakCount { get; set; }
        Indexed<double> Break { get; }
        double get_Break(short index);
        string Field { get; set; }
        SymbolTypeConstants SymbolType { get; set; }
    }

    /// <summary>
    /// Height is read-only while all four edges can be set, so any resizing is done through the
    /// edges, Offset or Inset.
    /// </summary>
    [Guid("755CF0B3-7CD4-11D3-9F75-00C04F796AAD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000), ComImport]
    public interface IMoEllipse
    {
        /// <summary>
        /// The argument must marshal as the Point interface, whereas the DistanceTo methods on
        /// other shapes accept any object as IDispatch.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        bool IsPointIn([MarshalAs(UnmanagedType.Interface)] Point Point);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
        void Offset(double deltaX, double deltaY);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        void Inset(double deltaX, double deltaY);
        double Left { get; set; }
        double Right { get; set; }
        double Top { get; set; }
        double Bottom { get; set; }
        double Height { get; }
        Rectangle Extent { get; }
    }

    /// <summary>
    /// The indexer and _Item both pass their key as a VARIANT, because
    /// MarshalAs(UnmanagedType.Struct) on an object parameter marshals as VARIANT.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("755CF095-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType((short) 0x1000), ComImport]
    public interface IMoFields
    {
        [DispId(2)]
        Field this[[MarshalAs(UnmanagedType.Struct)] object Item] { get; }
        /// <summary>
        /// DispId 0 is the COM default-member id, so late-bound callers reach _Item when they apply
        /// an index directly to the object.
        /// </summary>
        [DispId(0), TypeLibFunc((short) 0x40), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)]
        Field _Item([MarshalAs(UnmanagedType.Struct)] object Item);
    }

    /// <summary>
    /// Renderers are added as untyped IDispatch objects, and Add hands back a short. Remove and
    /// Count also work in short.
    /// </summary>
    [Guid("755CF0BE-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType((short) 0x1000), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface IMoGroupRenderer
    {
        /// <summary>
        /// Any COM object is accepted here because the parameter is marshaled as IDispatch. The
        /// type is not checked on the managed side.
        /// </summary>
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        short Add([MarshalAs(UnmanagedType.IDispatch)] object Renderer);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        void Remove(short index);
        Indexed<object> Renderer { get; }
        short Count { get; }
    }

    /// <summary>
    /// Label values and the value field are BSTR strings. MaskColor uses the same OLE_COLOR tagging
    /// as the renderer colors.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000), Guid("755CF0C0-7CD4-11D3-9F75-00C04F796AAD"), ComImport]
    public interface IMoLabelPlacer
    {
        /// <summary>
        /// get_Value and set_Value share DispId 0x11 (17) as the get and put halves of one indexed
        /// string property addressed by a short index.
        /// </summary>
        [SpecialName, DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig] [return: MarshalAs(UnmanagedType.BStr)]
        string get_Value(short index);
        [SpecialName, DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void set_Value(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        TextSymbol DefaultSymbol { get; }
        string Field { get; set; }
        bool AllowDuplicates { get; set; }
        bool MaskLabels { get; set; }
        bool PlaceAbove { get; set; }
        bool PlaceBelow { get; set; }
        bool PlaceOn { get; set; }
        [ComAliasName("stdole.OLE_COLOR")] uint MaskColor { get; set; }
        Indexed<TextSymbol> Symbol { get; }
        bool UseDefault { get; set; }
        bool DrawBackground { get; set; }
        /// <summary>
        /// ValueCount has a setter and is a short, like the index used by get_Value and set_Value.
        /// </summary>
        short ValueCount { get; set; }
        Indexed<string> Value { get; }
        string ValueField { get; set; }
    }

    /// <summary>
    /// DefaultMember names _Item for late-bound callers. Because _Item is a method and not an
    /// indexed property, C# does not turn it into an indexer, so code calls Item or _Item
    /// explicitly.
    /// </summary>
    [DefaultMember("_Item"), TypeLibType((short) 0x1000), Guid("412DAF12-6244-11D3-9F69-00C04F796AAD"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMoLayers
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item([MarshalAs(UnmanagedType.Struct)] object index);
        /// <summary>
        /// Add reports its outcome as a bool. Remove, MoveTo, MoveToTop and MoveToBottom all
        /// address layers by short index.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        bool Add([MarshalAs(UnmanagedType.IDispatch)] object layer);
        [DispId(4), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove(short index);
        [DispId(5), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(6)]
        void MoveTo(short fromIndex, short toIndex);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void MoveToTop(short index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(8)]
        void MoveToBottom(short index);
        [TypeLibFunc((short) 0x40), DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig] [return: MarshalAs(UnmanagedType.IDispatch)]
        object _Item([MarshalAs(UnmanagedType.Struct)] object Item);
        /// <summary>
        /// Count here is a short, whereas IMoParts and IMoPoints report Count as an int, so callers
        /// mixing these counts must widen explicitly.
        /// </summary>
        short Count { get; }
    }

    /// <summary>
    /// Parts has both a getter and a setter here, while IMoPolygon exposes Parts as read-only.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), DefaultMember("_Parts"), TypeLibType((short) 0x1000), Guid("755CF09B-7CD4-11D3-9F75-00C04F796AAD"), ComImport]
    public interface IMoLine
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(5)]
        void Offset(double deltaX, double deltaY);
        /// <summary>
        /// The shape is marshaled as IDispatch, so any COM shape object can be passed, and the
        /// component resolves its kind.
        /// </summary>
        [PreserveSig, DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig] [return: MarshalAs(UnmanagedType.Interface)]
        Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);
        Parts Parts { get; set; }
        double Length { get; }
        Rectangle Extent { get; }
        ShapeTypeConstants ShapeType { get; }
    }

    /// <summary>
    /// The three Search methods each return a Recordset of matching records. Records exposes the
    /// layer's full recordset.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("ABC866D8-7C46-11D3-9F75-00C04F796AAD"), TypeLibType((short) 0x1000), ComImport]
    public interface IMoMapLayer
    {
        [DispId(12), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)]
        Recordset SearchExpression([MarshalAs(UnmanagedType.BStr)] string expression);
        /// <summary>
        /// The expression is an optional parameter. When it is omitted, the C# compiler inserts the
        /// declared default at the call site, so the component still receives a BSTR argument.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)] [DispId(13), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Recordset SearchByDistance([MarshalAs(UnmanagedType.IDispatch)] object shape, double distance, [MarshalAs(UnmanagedType.BStr)] string expression = "");
        /// <summary>
        /// Unlike SearchByDistance, this method requires an explicit expression along with a
        /// SearchMethodConstants value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14), PreserveSig] [return: MarshalAs(UnmanagedType.Interface)]
        Recordset SearchShape([MarshalAs(UnmanagedType.IDispatch)] object shape, SearchMethodConstants searchMethod, [MarshalAs(UnmanagedType.BStr)] string expression);
        Symbol Symbol { get; }
        /// <summary>
        /// Renderer is typed as object, so any renderer COM object can be assigned, including one
        /// built with IMoGroupRenderer.Add.
        /// </summary>
        object Renderer { get; set; }
        string File { get; set; }
        Recordset Records { get; }
        bool Valid { get; }
        bool Visible { get; set; }
        Rectangle Extent { get; }
        ShapeTypeConstants ShapeType { get; }
        string Name { get; }
    }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("755CF0BB-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType((short) 0x1000), DefaultMember("_Item"), ComImport]
    public interface IMoParts
    {
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item([MarshalAs(UnmanagedType.Struct)] object Item);
        [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, TypeLibFunc((short) 0x40), DispId(0)]
        object _Item([MarshalAs(UnmanagedType.Struct)] object Item);
        int Count { get; }
    }

    /// <summary>
    /// X and Y can be set, but Z and Measure are read-only through this interface.
    /// </summary>
    [Guid("ABC866DE-7C46-11D3-9F75-00C04F796AAD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000), ComImport]
    public interface IMoPoint
    {
        [DispId(6), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(8)] [return: MarshalAs(UnmanagedType.Interface)]
        Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);
        double X { get; set; }
        double Y { get; set; }
        double Z { get; }
        double Measure { get; }
        Rectangle Extent { get; }
        ShapeTypeConstants ShapeType { get; }
    }

    /// <summary>
    /// Item (DispId 4) and _Item (DispId 0) both take a VARIANT key and return a Point interface.
    /// _Item is the default member used by late-bound indexing.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), DefaultMember("_Item"), TypeLibType((short) 0x1000), Guid("755CF09D-7CD4-11D3-9F75-00C04F796AAD"), ComImport]
    public interface IMoPoints
    {
        [return: MarshalAs(UnmanagedType.Interface)] [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        Point Item([MarshalAs(UnmanagedType.Struct)] object Item);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(9)]
        void Reverse();
        [DispId(10), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Offset(double deltaX, double deltaY);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
        double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);
        [return: MarshalAs(UnmanagedType.Interface)] [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);
        [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(0)]
        Point _Item([MarshalAs(UnmanagedType.Struct)] object Item);
        /// <summary>
        /// Count is an int here, unlike the short counts on IMoLayers and IMoGroupRenderer.
        /// </summary>
        int Count { get; }
    }

    /// <summary>
    /// The members match IMoLine's except that there is no Length, IsPointIn is added and Parts
    /// cannot be replaced.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("755CF099-7CD4-11D3-9F75-00C04F796AAD"), TypeLibType((short) 0x1000), DefaultMember("_Parts"), ComImport]
    public interface IMoPolygon
    {
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        bool IsPointIn([MarshalAs(UnmanagedType.Interface)] Point Point);
        [DispId(8), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Offset(double deltaX, double deltaY);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        double DistanceTo([MarshalAs(UnmanagedType.IDispatch)] object shape);
        [return: MarshalAs(UnmanagedType.Interface)] [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        Points GetCrossings([MarshalAs(UnmanagedType.IDispatch)] object shape);
        Parts Parts { get; }
        Rectangle Extent { get; }
        ShapeTypeConstants ShapeType { get; }
    }

    /// <summary>
    /// The cursor methods take no arguments and return nothing, so the current position is observed
    /// only through EOF and the Fields of the current record.
    /// </summary>
    [DefaultMember("IMoFields"), Guid("ABC866DC-7C46-11D3-9F75-00C04F796AAD"), TypeLibType((short) 0x1000), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMoRecordset
    {
        [DispId(5), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MoveFirst();
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void MoveNext();
        [PreserveSig, DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MovePrevious();
        /// <summary>
        /// The field is named by a BSTR string rather than passed as a Field object.
        /// </summary>
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)] [return: MarshalAs(UnmanagedType.Interface)]
        Statistics CalculateStatistics([MarshalAs(UnmanagedType.BStr)] string FieldName);
        Fields Fields { get; }
        int Count { get; }
        bool EOF { get; }
        TableDesc TableDesc { get; }
    }
}
