/*
 * COM-visible enum choosing flat (0) or 3D (1) appearance.
 */
using System;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("ABC866D0-7C46-11D3-9F75-00C04F796AAD")]
	public enum AppearanceConstants
	{
		moFlat = 0,
		mo3D
	}
}
