// Stand-in for the map component's data side: a raster image for ImageLayer, placed by the
// world file beside it (.bpw/.bmpw, .jgw, .pgw, .tfw, .wld ...) or else by its pixel size.
using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using NetTopologySuite.Geometries;

namespace MapObjectsLT2
{
    internal sealed class ImageData
    {
        public Bitmap Image;     // the raster, read into memory (the file is not kept open)
        public Envelope Extent;  // map units; the image spans it from its top-left corner

        public static ImageData Load(string path)
        {
            Bitmap bmp;
            using (var img = System.Drawing.Image.FromFile(path)) bmp = new Bitmap(img);
            var data = new ImageData { Image = bmp, Extent = new Envelope(0, bmp.Width, 0, bmp.Height) };
            string world = WorldFile(path);
            if (world != null)
            {
                // Lines: pixel width, two rotation terms (not applied), pixel height (negative), centre of the top-left pixel.
                var n = Array.ConvertAll(File.ReadAllLines(world), l => l.Trim()).Where(l => l.Length > 0).Take(6)
                    .Select(l => double.Parse(l, NumberStyles.Float, CultureInfo.InvariantCulture)).ToArray();
                double left = n[4] - n[0] / 2, top = n[5] - n[3] / 2;
                data.Extent = new Envelope(left, left + n[0] * bmp.Width, top, top + n[3] * bmp.Height);
            }
            return data;
        }

        static string WorldFile(string path)
        {
            string ext = Path.GetExtension(path).TrimStart('.');
            string stem = path.Substring(0, path.Length - ext.Length);
            var names = new[] { ext.Length > 1 ? "" + ext[0] + ext[ext.Length - 1] + "w" : null, ext + "w", "wld" };
            foreach (var name in names)
            {
                if (name == null) continue;
                foreach (var candidate in new[] { stem + name.ToLowerInvariant(), stem + name.ToUpperInvariant() })
                    if (File.Exists(candidate)) return candidate;
            }
            return null;
        }
    }
}
