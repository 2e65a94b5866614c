// Stand-in for MapObjects LT 2: what an indexed property such as Renderer.Symbol(i) or Value(i) returns,
// a list read and written by index through its default member (VB: x.Symbol(i), x.Value(i) = v).
using System.Collections.Generic;

namespace MapObjectsLT2
{
    public class Indexed<T>
    {
        internal List<T> Items = new List<T>();

        public T this[short index]
        {
            get { return Items[index]; }
            set { Items[index] = value; }
        }
    }
}
