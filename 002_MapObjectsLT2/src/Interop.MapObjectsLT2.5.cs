/*
 * Declares .NET delegate types for the mouse-up and mouse-move events of a COM event interface,
 * each receiving button and shift states plus pointer X and Y in pixels.
 */
namespace MapObjectsLT2
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// Hidden from COM; ComAliasName records that X and Y are stdole pixel types while they marshal
	/// as plain int.
	/// </summary>
	[System.Runtime.InteropServices.ComVisibleAttribute(false)]
	public delegate void _DMapEvents_MouseUpEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int Y);

	/// <summary>
	/// Same parameters as the mouse-up handler.
	/// </summary>
	[System.Runtime.InteropServices.ComVisibleAttribute(false)]
	public delegate void _DMapEvents_MouseMoveEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int Y);
}
