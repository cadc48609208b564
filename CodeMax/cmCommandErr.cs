/*
 * Command error codes numbered 1 to 6, and no member has the value 0.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("3DECBE71-BF40-11D3-AD2E-000000000000")]
	public enum cmCommandErr
	{
		cmErrFailure = 1,
		cmErrInput,
		cmErrSelection,
		cmErrNotFound,
		cmErrEmptyBuf,
		cmErrReadOnly
	}
}
