/*
 * Auto-indent choices numbered 0 to 2, with cmIndentOff as 0.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("ECEDB950-AC41-11D2-AB20-000000000000")]
	public enum cmAutoIndentMode
	{
		cmIndentOff,
		cmIndentScope,
		cmIndentPrevLine
	}
}
