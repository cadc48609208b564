/*
 * Print options as bit flags to combine with OR. cmPrnPromptDlg is 0, so it is the value left when
 * no other bit is set.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("43847920-EE89-11D3-ADAE-000000000000")]
	public enum cmPrintFlags
	{
		cmPrnPromptDlg = 0,
		cmPrnDefaultPrn = 1,
		cmPrnHDC = 2,
		cmPrnRichFonts = 4,
		cmPrnColor = 8,
		cmPrnPageNums = 0x10,
		cmPrnDateTime = 0x20,
		cmPrnBorderThin = 0x40,
		cmPrnBorderThick = 0x80,
		cmPrnBorderDouble = 0x100,
		cmPrnSelection = 0x200
	}
}
