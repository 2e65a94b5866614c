// Stand-in for the map component's data side: Recordset (a cursor over shapefile records), its
// Fields/Field, TableDesc and Statistics.
using System;
using System.Collections.Generic;

namespace MapObjectsLT2
{
    public partial class RecordsetClass
    {
        internal readonly ShapeTable Table;
        internal readonly List<ShapeFeature> Rows;
        internal int Position;

        internal RecordsetClass(ShapeTable table, IEnumerable<ShapeFeature> rows)
        {
            Table = table;
            Rows = new List<ShapeFeature>(rows);
        }

        internal ShapeFeature Current { get { return Position < Rows.Count ? Rows[Position] : null; } }

        public virtual void MoveFirst() { Position = 0; }
        public virtual void MoveNext() { if (Position < Rows.Count) Position++; }
        public virtual void MovePrevious() { if (Position > 0) Position--; }
        public virtual int Count { get { return Rows.Count; } }
        public virtual bool EOF { get { return Position >= Rows.Count; } }
        public virtual Fields Fields { get { return new FieldsClass(this); } }
        public virtual TableDesc TableDesc { get { return new TableDescClass(Table); } }

        public virtual Statistics CalculateStatistics(string FieldName)
        {
            return new StatisticsClass(new FieldStatistics(Rows, FieldName));
        }
    }

    public partial class FieldsClass
    {
        readonly RecordsetClass records;

        internal FieldsClass(RecordsetClass records) { this.records = records; }

        /// <summary>A field by name ("Shape" and "FeatureID" included) or by attribute index.</summary>
        public virtual Field this[object Item]
        {
            get
            {
                string name = Item as string ?? records.Table.Fields[Convert.ToInt32(Item)].Name;
                if (records.Table.FieldIndex(name) < 0 && !string.Equals(name, "Shape", StringComparison.OrdinalIgnoreCase)
                    && !string.Equals(name, "FeatureID", StringComparison.OrdinalIgnoreCase))
                    throw new ArgumentException("No field named " + name);
                return new FieldClass(records, name);
            }
        }

        public virtual Field _Item(object Item) { return this[Item]; }
    }

    /// <summary>One field of the recordset's current record (follows the cursor).</summary>
    public partial class FieldClass
    {
        readonly RecordsetClass records;
        readonly string name;

        internal FieldClass(RecordsetClass records, string name) { this.records = records; this.name = name; }

        public virtual object Value
        {
            get
            {
                var f = records.Current;
                if (f == null) return null;
                return string.Equals(name, "Shape", StringComparison.OrdinalIgnoreCase) ? ShapeConvert.ToShape(f) : f.Value(name);
            }
        }

        public virtual string ValueAsString
        {
            get { return string.Equals(name, "Shape", StringComparison.OrdinalIgnoreCase) ? "" : ShapeTable.AsString(Value); }
        }
    }

    public partial class TableDescClass
    {
        readonly ShapeTable table;
        readonly Indexed<string> names = new Indexed<string>();
        readonly Indexed<FieldTypeConstants> types = new Indexed<FieldTypeConstants>();

        internal TableDescClass(ShapeTable table)
        {
            this.table = table;
            foreach (var f in table.Fields) { names.Items.Add(f.Name); types.Items.Add(f.Type); }
        }

        public virtual short FieldCount { get { return (short)table.Fields.Count; } }
        public virtual Indexed<string> FieldName { get { return names; } }
        public virtual Indexed<FieldTypeConstants> FieldType { get { return types; } }
        public virtual FieldTypeConstants get_FieldType(short index) { return table.Fields[index].Type; }
        public virtual short get_FieldLength(short index) { return table.Fields[index].Length; }
        public virtual short get_FieldPrecision(short index) { return table.Fields[index].Length; }
        public virtual short get_FieldScale(short index) { return table.Fields[index].Scale; }
    }

    public partial class StatisticsClass
    {
        readonly FieldStatistics stats;

        internal StatisticsClass(FieldStatistics stats) { this.stats = stats; }

        public virtual int Count { get { return stats.Count; } }
        public virtual double Min { get { return stats.Min; } }
        public virtual double Max { get { return stats.Max; } }
        public virtual double Mean { get { return stats.Mean; } }
        public virtual double StdDev { get { return stats.StdDev; } }
        public virtual double Sum { get { return stats.Sum; } }
    }
}
