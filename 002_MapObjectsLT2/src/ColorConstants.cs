/*
 * Named colors as packed integers with red in the low byte and blue in the third: moRed is 255
 * (0x0000FF), moBlue is 16711680 (0xFF0000), and moYellow 65535 (0x00FFFF) combines full red and
 * green.
 */
using System;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("755CF0A3-7CD4-11D3-9F75-00C04F796AAD")]
	public enum ColorConstants
	{
		moBlack = 0,
		moRed = 255,
		moGreen = 65280,
		moBlue = 16711680,
		moMagenta = 16711935,
		moCyan = 16776960,
		moWhite = 16777215,
		moLightGray = 12632256,
		moDarkGray = 4210752,
		moGray = 8421504,
		moPaleYellow = 13697023,
		moLightYellow = 8454143,
		moYellow = 65535,
		moLimeGreen = 12639424,
		moTeal = 8421440,
		moDarkGreen = 32768,
		moMaroon = 128,
		moPurple = 8388736,
		moOrange = 33023,
		moKhaki = 7051175,
		moOlive = 32896,
		moBrown = 4210816,
		moNavy = 8404992
	}
}
