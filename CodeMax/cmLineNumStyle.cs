/*
 * Line number formats whose values equal their number base: 10, 16, 2 and 8.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("699D9FB2-76F6-11D3-AC9B-000000000000")]
	public enum cmLineNumStyle
	{
		cmDecimal = 10,
		cmHexadecimal = 16,
		cmBinary = 2,
		cmOctal = 8
	}
}
