// Stand-in for MapObjects LT 2 symbols (Symbol, TextSymbol): the drawing settings callers set, read back and
// persist, kept as plain state; the map stand-in draws with them. Colours are OLE colours (0x00BBGGRR).
namespace MapObjectsLT2
{
    public partial class SymbolClass
    {
        public virtual short Style { get; set; }
        public virtual uint Color { get; set; }
        short? size;
        // Until set: 7 pixels for a point, so that its fill shows inside its outline; 1 for a line or a fill.
        public virtual short Size { get { return size ?? (short)(SymbolType == SymbolTypeConstants.moPointSymbol ? 7 : 1); } set { size = value; } }
        public virtual uint OutlineColor { get; set; }
        public virtual bool Outline { get; set; } = true;
        public virtual SymbolTypeConstants SymbolType { get; set; }
        public virtual double Rotation { get; set; }
        public virtual stdole.StdFont Font { get; set; } = new stdole.StdFont();
        public virtual short CharacterIndex { get; set; } = 33;
    }

    public partial class TextSymbolClass
    {
        public virtual stdole.StdFont Font { get; set; } = new stdole.StdFont();
        public virtual AlignmentConstants VerticalAlignment { get; set; } = AlignmentConstants.moAlignCenter;
        public virtual AlignmentConstants HorizontalAlignment { get; set; } = AlignmentConstants.moAlignCenter;
        public virtual double Height { get; set; }
        public virtual uint Color { get; set; }
        public virtual double Rotation { get; set; }
        public virtual bool Fitted { get; set; }
    }
}
