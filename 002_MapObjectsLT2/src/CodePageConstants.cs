/*
 * COM-visible enum choosing the default (0), OEM (1) or ANSI (2) code page.
 */
using System;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    [Guid("9BD6A689-CE75-11D1-AF04-204C4F4F5020")]
	public enum CodePageConstants
	{
		moDefaultCodePage = 0,
		moOemCodePage,
		moAnsiCodePage
	}
}
