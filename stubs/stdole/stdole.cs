// Stand-in for the OLE Automation library "stdole" (StdFont, StdPicture), which is COM
// and can't be created here. Plain managed classes with only the members the callers use.
namespace stdole
{
    /// <summary>An OLE font description: face name, point size and style flags.</summary>
    public class StdFont
    {
        public string Name { get; set; } = "MS Sans Serif";
        public decimal Size { get; set; } = 8.25m;
        public bool Bold { get; set; }
        public bool Italic { get; set; }
        public bool Underline { get; set; }
        public bool Strikethrough { get; set; }
    }

    /// <summary>The creatable font class; it is a StdFont.</summary>
    public class StdFontClass : StdFont
    {
    }

    /// <summary>An OLE picture; holds the image it shows.</summary>
    public class StdPicture
    {
        public StdPicture(System.Drawing.Image image) { Image = image; }
        public System.Drawing.Image Image { get; }
    }
}
