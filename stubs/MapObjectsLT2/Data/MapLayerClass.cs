// Stand-in for the map component's data side: MapLayer, a vector layer over a shapefile, with its
// attribute and spatial searches. The map draws from the internal Data (see ShapeTable).
using System;
using System.IO;

namespace MapObjectsLT2
{
    public partial class MapLayerClass
    {
        /// <summary>The loaded shapefile; null until File names one that opens.</summary>
        internal ShapeTable Data;
        string file = "";
        readonly SymbolClass symbol = new SymbolClass();

        public virtual string File
        {
            get { return file; }
            set
            {
                file = value;
                Name = Path.GetFileNameWithoutExtension(value);
                try { Data = ShapeTable.Load(value); }
                catch (Exception) { Data = null; return; }
                symbol.SymbolType = Data.ShapeType == ShapeTypeConstants.moShapeTypePolygon ? SymbolTypeConstants.moFillSymbol
                    : Data.ShapeType == ShapeTypeConstants.moShapeTypeLine ? SymbolTypeConstants.moLineSymbol : SymbolTypeConstants.moPointSymbol;
            }
        }

        public virtual bool Valid { get { return Data != null; } }
        public virtual string Name { get; private set; }
        public virtual bool Visible { get; set; } = true;
        public virtual object Renderer { get; set; }
        public virtual Symbol Symbol { get { return symbol; } }
        public virtual Rectangle Extent { get { return ShapeConvert.ToRectangle(Data.Extent); } }
        public virtual ShapeTypeConstants ShapeType { get { return Data.ShapeType; } }

        /// <summary>A fresh cursor over all records, on the first one.</summary>
        public virtual Recordset Records { get { return new RecordsetClass(Data, Data.Features); } }

        public virtual Recordset SearchExpression(string expression)
        {
            return new RecordsetClass(Data, SearchQuery.Select(Data.Features, expression));
        }

        public virtual Recordset SearchByDistance(object shape, double distance, string expression = "")
        {
            return new RecordsetClass(Data, SearchQuery.Select(FeatureSearch.ByDistance(Data.Features, ShapeConvert.ToGeometry(shape), distance), expression));
        }

        public virtual Recordset SearchShape(object shape, SearchMethodConstants searchMethod, string expression)
        {
            return new RecordsetClass(Data, SearchQuery.Select(FeatureSearch.ByShape(Data.Features, ShapeConvert.ToGeometry(shape), searchMethod), expression));
        }
    }
}
