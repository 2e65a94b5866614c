/*
 * Alignment options as a COM-visible enum; values count up from moAlignTop = 1, so 0 is not a
 * member.
 */
using System;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("755CF0B2-7CD4-11D3-9F75-00C04F796AAD")]
	public enum AlignmentConstants
	{
		moAlignTop = 1,
		moAlignBottom,
		moAlignLeft,
		moAlignRight,
		moAlignCenter,
		moAlignBaseline
	}
}
