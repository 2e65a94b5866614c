// Stand-in for the VB6 run-time type library VBRUN (COM, not available here): the two enums the scale bar's BorderStyle and MousePointer take.
namespace VBRUN
{
    public enum BorderStyleConstants
    {
        vbBSNone = 0,
        vbFixedSingle = 1,
    }

    public enum MousePointerConstants
    {
        vbDefault = 0,
        vbArrow = 1,
        vbCrosshair = 2,
        vbIbeam = 3,
        vbSizePointer = 5,
        vbSizeNESW = 6,
        vbSizeNS = 7,
        vbSizeNWSE = 8,
        vbSizeWE = 9,
        vbUpArrow = 10,
        vbHourglass = 11,
        vbNoDrop = 12,
        vbArrowHourglass = 13,
        vbArrowQuestion = 14,
        vbSizeAll = 15,
    }
}
