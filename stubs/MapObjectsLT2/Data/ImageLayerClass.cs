// Stand-in for the map component's data side: ImageLayer, a raster image placed on the map by its
// world file. The map draws from the internal Data (see ImageData).
using System;

namespace MapObjectsLT2
{
    public partial class ImageLayerClass
    {
        /// <summary>The loaded image; null until File names one that opens.</summary>
        internal ImageData Data;
        string file = "";

        public virtual string File
        {
            get { return file; }
            set
            {
                file = value;
                try { Data = ImageData.Load(value); }
                catch (Exception) { Data = null; }
            }
        }

        public virtual bool Valid { get { return Data != null; } }
        public virtual Rectangle Extent { get { return ShapeConvert.ToRectangle(Data.Extent); } }
        public virtual bool Visible { get; set; } = true;
        public virtual bool Transparent { get; set; }
        public virtual uint TransparentColor { get; set; }
        public virtual bool UpdateWhileDrawing { get; set; }
    }
}
