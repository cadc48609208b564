/*
 * Two language styles, with procedural as 0 and SGML as 1.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("94DD0A01-1CD5-11D4-AE09-000000000000")]
	public enum cmLangStyle
	{
		cmLangStyleProcedural,
		cmLangStyleSGML
	}
}
