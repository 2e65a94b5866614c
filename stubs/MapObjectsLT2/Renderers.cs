// Stand-in for the MapObjects LT 2 renderers (ValueMap, ClassBreaks, DotDensity, Label, LabelPlacer, Group):
// the classing settings callers set and read back, with live symbols sized by ValueCount/BreakCount;
// the map stand-in draws each feature with them.
using System;
using System.Collections.Generic;

namespace MapObjectsLT2
{
    static class Resize
    {
        // Grows or shrinks a list to n items, making new ones with make.
        internal static void To<T>(List<T> list, int n, Func<T> make)
        {
            if (list.Count > n) list.RemoveRange(n, list.Count - n);
            while (list.Count < n) list.Add(make());
        }
    }

    public partial class ValueMapRendererClass
    {
        SymbolTypeConstants symbolType;
        public virtual Indexed<Symbol> Symbol { get; } = new Indexed<Symbol>();
        public virtual Indexed<string> Value { get; } = new Indexed<string>();
        public virtual Symbol DefaultSymbol { get; } = new SymbolClass();
        public virtual string Field { get; set; }
        public virtual bool UseDefault { get; set; } = true;
        public virtual Symbol get_Symbol(short index) { return Symbol[index]; }

        public virtual short ValueCount
        {
            get { return (short)Value.Items.Count; }
            set
            {
                Resize.To(Value.Items, value, () => "");
                Resize.To(Symbol.Items, value, () => new SymbolClass { SymbolType = symbolType });
            }
        }

        public virtual SymbolTypeConstants SymbolType
        {
            get { return symbolType; }
            set { symbolType = value; DefaultSymbol.SymbolType = value; foreach (var s in Symbol.Items) s.SymbolType = value; }
        }
    }

    public partial class ClassBreaksRendererClass
    {
        SymbolTypeConstants symbolType;
        public virtual Indexed<Symbol> Symbol { get; } = new Indexed<Symbol>();
        public virtual Indexed<double> Break { get; } = new Indexed<double>();
        public virtual string Field { get; set; }
        public virtual Symbol get_Symbol(short index) { return Symbol[index]; }
        public virtual void set_Symbol(short index, Symbol p1) { Symbol[index] = p1; }
        public virtual double get_Break(short index) { return Break[index]; }

        // BreakCount breaks make BreakCount + 1 classes, each with its symbol.
        public virtual short BreakCount
        {
            get { return (short)Break.Items.Count; }
            set
            {
                Resize.To(Break.Items, value, () => 0.0);
                Resize.To(Symbol.Items, value + 1, () => new SymbolClass { SymbolType = symbolType });
            }
        }

        public virtual SymbolTypeConstants SymbolType
        {
            get { return symbolType; }
            set { symbolType = value; foreach (var s in Symbol.Items) s.SymbolType = value; }
        }

        // Colours of the classes from startColor to endColor, each RGB channel in equal steps.
        public virtual void RampColors(uint startColor, uint endColor)
        {
            int n = Symbol.Items.Count - 1;
            for (int i = 0; i <= n; i++)
            {
                uint c = 0;
                for (int shift = 0; shift <= 16; shift += 8)
                {
                    double a = (startColor >> shift) & 0xFF, b = (endColor >> shift) & 0xFF;
                    c |= (uint)Math.Round(n == 0 ? a : a + (b - a) * i / n) << shift;
                }
                Symbol.Items[i].Color = c;
            }
        }

        // Sizes of the classes from startSize to endSize in equal steps.
        public virtual void SizeSymbols(short startSize, short endSize)
        {
            int n = Symbol.Items.Count - 1;
            for (int i = 0; i <= n; i++)
                Symbol.Items[i].Size = (short)Math.Round(n == 0 ? startSize : startSize + (endSize - startSize) * (double)i / n);
        }
    }

    public partial class DotDensityRendererClass
    {
        public virtual uint DotColor { get; set; }
        public virtual short DotSize { get; set; } = 1;
        public virtual double DotValue { get; set; } = 1;
        public virtual string Field { get; set; }
        public virtual bool DrawBackground { get; set; } = true;
    }

    public partial class LabelRendererClass
    {
        public LabelRendererClass() { Symbol.Items.Add(new TextSymbolClass()); }
        public virtual Indexed<TextSymbol> Symbol { get; } = new Indexed<TextSymbol>();
        public virtual string Field { get; set; }
        public virtual bool AllowDuplicates { get; set; }
        public virtual bool Flip { get; set; }
        public virtual bool SplinedText { get; set; }
        public virtual bool DrawBackground { get; set; }
    }

    public partial class LabelPlacerClass
    {
        public virtual TextSymbol DefaultSymbol { get; } = new TextSymbolClass();
        public virtual Indexed<TextSymbol> Symbol { get; } = new Indexed<TextSymbol>();
        public virtual Indexed<string> Value { get; } = new Indexed<string>();
        public virtual string Field { get; set; }
        public virtual string ValueField { get; set; }
        public virtual bool UseDefault { get; set; } = true;
        public virtual bool AllowDuplicates { get; set; }
        public virtual bool MaskLabels { get; set; }
        public virtual uint MaskColor { get; set; }
        public virtual bool PlaceAbove { get; set; }
        public virtual bool PlaceBelow { get; set; }
        public virtual bool PlaceOn { get; set; } = true;
        public virtual bool DrawBackground { get; set; } = true;
        public virtual string get_Value(short index) { return Value[index]; }
        public virtual void set_Value(short index, string p1) { Value[index] = p1; }

        public virtual short ValueCount
        {
            get { return (short)Value.Items.Count; }
            set
            {
                Resize.To(Value.Items, value, () => "");
                Resize.To(Symbol.Items, value, () => new TextSymbolClass());
            }
        }
    }

    public partial class GroupRendererClass
    {
        public virtual Indexed<object> Renderer { get; } = new Indexed<object>();
        public virtual short Count { get { return (short)Renderer.Items.Count; } }
        public virtual void Remove(short index) { Renderer.Items.RemoveAt(index); }

        public virtual short Add(object Renderer)
        {
            this.Renderer.Items.Add(Renderer);
            return (short)(this.Renderer.Items.Count - 1);
        }
    }
}
