// Stand-in for the MapObjects LT 2 Strings collection: a list of distinct strings in the order they were added.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    public partial class StringsClass
    {
        List<string> list = new List<string>();

        public virtual string Item(object Item) { return list[Convert.ToInt32(Item)]; }
        public virtual string _Item(object Item) { return this.Item(Item); }
        public virtual int Count { get { return list.Count; } }
        public virtual void Clear() { list.Clear(); }

        public virtual bool Add(string @string)
        {
            if (list.Contains(@string)) return false;
            list.Add(@string);
            return true;
        }

        public virtual int Find(string itemName, [Optional] object startPos)
        {
            int start = startPos == null || startPos is System.Reflection.Missing ? 0 : Convert.ToInt32(startPos);
            return list.IndexOf(itemName, start);
        }
    }
}
