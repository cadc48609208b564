/*
 * Hit-test results numbered 0 to 8, with cmNowhere as 0.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("ECEDB951-AC41-11D2-AB20-000000000000")]
	public enum cmHitTestCode
	{
		cmNowhere,
		cmHSplitter,
		cmVSplitter,
		cmHVSplitter,
		cmEditSpace,
		cmHScrollBar,
		cmVScrollBar,
		cmSizeBox,
		cmLeftMargin
	}
}
