// Stand-in for the map component's layer collection (Layers): the layers of one map in drawing order,
// index 0 on top (drawn last). A new layer goes on top.
using System;
using System.Collections.Generic;

namespace MapObjectsLT2
{
    public partial class LayersClass
    {
        private readonly List<object> list = new List<object>();
        internal MapClass Map;

        public virtual short Count { get { return (short)list.Count; } }

        public virtual object Item(object index) { return list[Convert.ToInt32(index)]; }

        public virtual object _Item(object Item) { return this.Item(Item); }

        public virtual bool Add(object layer)
        {
            IMoMapLayer shapes = layer as IMoMapLayer;
            IMoImageLayer image = layer as IMoImageLayer;
            if (!(shapes != null && shapes.Valid) && !(image != null && image.Valid)) return false;
            list.Insert(0, layer);
            Changed();
            return true;
        }

        public virtual void Remove(short index) { list.RemoveAt(index); Changed(); }

        public virtual void Clear() { list.Clear(); Changed(); }

        public virtual void MoveTo(short fromIndex, short toIndex)
        {
            object layer = list[fromIndex];
            list.RemoveAt(fromIndex);
            list.Insert(toIndex, layer);
            Changed();
        }

        public virtual void MoveToTop(short index) { MoveTo(index, 0); }

        public virtual void MoveToBottom(short index) { MoveTo(index, (short)(list.Count - 1)); }

        private void Changed() { if (Map != null) Map.LayersChanged(); }
    }
}
