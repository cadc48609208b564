/*
 * Font styles numbered 0 to 4, where cmFontBoldItalic (3) equals cmFontBold (1) plus cmFontItalic
 * (2).
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("16C2E571-B322-11D2-AB37-000000000000")]
	public enum cmFontStyle
	{
		cmFontNormal,
		cmFontBold,
		cmFontItalic,
		cmFontBoldItalic,
		cmFontUnderline
	}
}
