/*
 * COM-visible enum for drag progress: enter (0), leave (1), over (2).
 */
using System;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("ABC866D1-7C46-11D3-9F75-00C04F796AAD")]
	public enum DragStateConstants
	{
		moDragEnter = 0,
		moDragLeave,
		moDragOver
	}
}
