/*
 * Gives each marker shape a COM client can pick a fixed integer code, from 0 to 4.
 */
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("755CF0A0-7CD4-11D3-9F75-00C04F796AAD")]
    public enum MarkerStyleConstants
    {
        moCircleMarker = 0,
        moSquareMarker = 1,
        moTriangleMarker = 2,
        moCrossMarker = 3,
        moTrueTypeMarker = 4,
    }
}
