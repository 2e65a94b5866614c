/*
 * Declares the managed side of a set of MapObjects LT2 COM automation interfaces: image layer,
 * field, statistics, symbol, text symbol, and the dot-density and label renderers. Because each
 * uses InterfaceIsIDispatch, calls on them go through IDispatch rather than through vtable slots.
 * The block of CoClass interfaces pairs each interface name with a class, so C# code can write new
 * Symbol() and the compiler emits new SymbolClass() instead. The seven CoClass interfaces whose
 * IMo interface is declared here reuse that interface's Guid. The partial classes at the end each
 * implement both the IMo interface and its CoClass-named interface, and ClassInterfaceType.None
 * stops COM from generating an extra class interface for them.
 */
namespace MapObjectsLT2
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// None of these members carries a DispId, so the runtime looks each one up by name through
    /// IDispatch. Their order here therefore does not fix any slot. Valid is read-only, and nothing
    /// in this interface loads or checks File.
    /// </summary>
    [ComImport, Guid("08B5A7F6-EC0A-47DF-8B6F-2DECEBB5DDF0"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000)]
    public interface IMoImageLayer
    {
        string File { get; set; }
        bool Valid { get; }
        bool Visible { get; set; }
        /// <summary>
        /// Extent is typed as the Rectangle CoClass interface declared below, and it has no setter,
        /// so a layer's extent can be read but not assigned through here.
        /// </summary>
        Rectangle Extent { get; }
        bool Transparent { get; set; }
        /// <summary>
        /// OLE_COLOR packs a colour as 0x00BBGGRR, so pure red is 0x0000FF and pure blue is
        /// 0xFF0000. The AxHost helpers GetColorFromOleColor and GetOleColorFromColor convert
        /// between this form and System.Drawing.Color.
        /// </summary>
        [ComAliasName("stdole.OLE_COLOR")] uint TransparentColor { get; set; }
        bool UpdateWhileDrawing { get; set; }
    }

    [ComImport, Guid("3A7E5D2E-01D9-46FB-B7CA-2C0DED26AE6D"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000)]
    public interface IMoField
    {
        /// <summary>
        /// Value is typed object, so its runtime type depends on the field, and callers must check
        /// or convert it before arithmetic or comparison.
        /// </summary>
        object Value { get; }
        string ValueAsString { get; }
    }

    [ComImport, Guid("AB6826AC-84B1-4FC1-B0B2-0BF828FCAC2F"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000)]
    public interface IMoStatistics
    {
        double Min { get; }
        double Max { get; }
        int Count { get; }
        double Mean { get; }
        double StdDev { get; }
        double Sum { get; }
    }

    [ComImport, Guid("525DEE82-3B9A-40C1-ACDF-BD8CD9FE3F07"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000)]
    public interface IMoSymbol
    {
        short Style { get; set; }
        [ComAliasName("stdole.OLE_COLOR")] uint Color { get; set; }
        short Size { get; set; }
        [ComAliasName("stdole.OLE_COLOR")] uint OutlineColor { get; set; }
        bool Outline { get; set; }
        /// <summary>
        /// SymbolType takes SymbolTypeConstants, but Style is a plain short with no enum here, so
        /// nothing in this declaration ties a Style value to the chosen SymbolType.
        /// </summary>
        SymbolTypeConstants SymbolType { get; set; }
        double Rotation { get; set; }
        /// <summary>
        /// Font is an OLE stdole.StdFont, not a System.Drawing.Font. AxHost.GetFontFromIFont and
        /// GetIFontFromFont convert between the two.
        /// </summary>
        stdole.StdFont Font { get; set; }
        short CharacterIndex { get; set; }
    }

    [ComImport, Guid("47C4D79A-0271-4168-96AE-FBFBBB73F4A2"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000)]
    public interface IMoTextSymbol
    {
        stdole.StdFont Font { get; set; }
        AlignmentConstants VerticalAlignment { get; set; }
        AlignmentConstants HorizontalAlignment { get; set; }
        double Height { get; set; }
        [ComAliasName("stdole.OLE_COLOR")] uint Color { get; set; }
        double Rotation { get; set; }
        bool Fitted { get; set; }
    }

    [ComImport, Guid("21D2FD80-49B8-4683-A3DE-9713A79DF33E"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000)]
    public interface IMoDotDensityRenderer
    {
        [ComAliasName("stdole.OLE_COLOR")] uint DotColor { get; set; }
        short DotSize { get; set; }
        double DotValue { get; set; }
        string Field { get; set; }
        bool DrawBackground { get; set; }
    }

    [ComImport, Guid("815676CD-E985-4480-9F45-1697B84ED607"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short) 0x1000)]
    public interface IMoLabelRenderer
    {
        /// <summary>
        /// Symbol has no setter, so a label renderer's text symbols are reached through the
        /// returned Indexed&lt;TextSymbol&gt; and can't be replaced as a whole through this
        /// interface.
        /// </summary>
        Indexed<TextSymbol> Symbol { get; }
        string Field { get; set; }
        bool AllowDuplicates { get; set; }
        bool Flip { get; set; }
        bool SplinedText { get; set; }
        bool DrawBackground { get; set; }
    }

    /// <summary>
    /// Empty and hidden from COM. Map inherits it alongside _DMap, so any event members it gains
    /// become part of Map.
    /// </summary>
    [ComVisible(false), TypeLibType((short) 16)]
    public interface _DMapEvents_Event
    {
    }

    /// <summary>
    /// The CoClass attribute makes new Map() create a MapClass, whose object answers to both _DMap
    /// and _DMapEvents_Event.
    /// </summary>
    [ComImport, Guid("230F6F3B-5B15-11D3-9F65-00C04F796AAD"), CoClass(typeof(MapClass))] public interface Map : _DMap, _DMapEvents_Event { }
    [ComImport, Guid("412DAF12-6244-11D3-9F69-00C04F796AAD"), CoClass(typeof(LayersClass))] public interface Layers : IMoLayers { }
    [ComImport, Guid("ABC866D8-7C46-11D3-9F75-00C04F796AAD"), CoClass(typeof(MapLayerClass))] public interface MapLayer : IMoMapLayer { }
    /// <summary>
    /// ImageLayer carries the same Guid as IMoImageLayer, so a QueryInterface for either name asks
    /// the COM object for the same interface identity.
    /// </summary>
    [ComImport, Guid("08B5A7F6-EC0A-47DF-8B6F-2DECEBB5DDF0"), CoClass(typeof(ImageLayerClass))] public interface ImageLayer : IMoImageLayer { }
    [ComImport, Guid("ABC866DC-7C46-11D3-9F75-00C04F796AAD"), CoClass(typeof(RecordsetClass))] public interface Recordset : IMoRecordset { }
    [ComImport, Guid("755CF095-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(FieldsClass))] public interface Fields : IMoFields { }
    [ComImport, Guid("3A7E5D2E-01D9-46FB-B7CA-2C0DED26AE6D"), CoClass(typeof(FieldClass))] public interface Field : IMoField { }
    [ComImport, Guid("755CF0B8-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(TableDescClass))] public interface TableDesc : IMoTableDesc { }
    [ComImport, Guid("AB6826AC-84B1-4FC1-B0B2-0BF828FCAC2F"), CoClass(typeof(StatisticsClass))] public interface Statistics : IMoStatistics { }
    [ComImport, Guid("755CF0A8-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(StringsClass))] public interface Strings : IMoStrings { }
    [ComImport, Guid("ABC866DA-7C46-11D3-9F75-00C04F796AAD"), CoClass(typeof(RectangleClass))] public interface Rectangle : IMoRectangle { }
    [ComImport, Guid("ABC866DE-7C46-11D3-9F75-00C04F796AAD"), CoClass(typeof(PointClass))] public interface Point : IMoPoint { }
    [ComImport, Guid("755CF09D-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(PointsClass))] public interface Points : IMoPoints { }
    [ComImport, Guid("755CF0BB-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(PartsClass))] public interface Parts : IMoParts { }
    [ComImport, Guid("755CF09B-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(LineClass))] public interface Line : IMoLine { }
    [ComImport, Guid("755CF099-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(PolygonClass))] public interface Polygon : IMoPolygon { }
    [ComImport, Guid("755CF0B3-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(EllipseClass))] public interface Ellipse : IMoEllipse { }
    [ComImport, Guid("525DEE82-3B9A-40C1-ACDF-BD8CD9FE3F07"), CoClass(typeof(SymbolClass))] public interface Symbol : IMoSymbol { }
    [ComImport, Guid("47C4D79A-0271-4168-96AE-FBFBBB73F4A2"), CoClass(typeof(TextSymbolClass))] public interface TextSymbol : IMoTextSymbol { }
    [ComImport, Guid("755CF0A6-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(ValueMapRendererClass))] public interface ValueMapRenderer : IMoValueMapRenderer { }
    [ComImport, Guid("755CF0AC-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(ClassBreaksRendererClass))] public interface ClassBreaksRenderer : IMoClassBreaksRenderer { }
    [ComImport, Guid("21D2FD80-49B8-4683-A3DE-9713A79DF33E"), CoClass(typeof(DotDensityRendererClass))] public interface DotDensityRenderer : IMoDotDensityRenderer { }
    [ComImport, Guid("815676CD-E985-4480-9F45-1697B84ED607"), CoClass(typeof(LabelRendererClass))] public interface LabelRenderer : IMoLabelRenderer { }
    [ComImport, Guid("755CF0BE-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(GroupRendererClass))] public interface GroupRenderer : IMoGroupRenderer { }
    [ComImport, Guid("755CF0C0-7CD4-11D3-9F75-00C04F796AAD"), CoClass(typeof(LabelPlacerClass))] public interface LabelPlacer : IMoLabelPlacer { }

    [ClassInterface(ClassInterfaceType.None)] public partial class ImageLayerClass : IMoImageLayer, ImageLayer { }
    [ClassInterface(ClassInterfaceType.None)] public partial class FieldClass : IMoField, Field { }
    [ClassInterface(ClassInterfaceType.None)] public partial class StatisticsClass : IMoStatistics, Statistics { }
    [ClassInterface(ClassInterfaceType.None)] public partial class SymbolClass : IMoSymbol, Symbol { }
    [ClassInterface(ClassInterfaceType.None)] public partial class TextSymbolClass : IMoTextSymbol, TextSymbol { }
    [ClassInterface(ClassInterfaceType.None)] public partial class DotDensityRendererClass : IMoDotDensityRenderer, DotDensityRenderer { }
    [ClassInterface(ClassInterfaceType.None)] public partial class LabelRendererClass : IMoLabelRenderer, LabelRenderer { }
}
