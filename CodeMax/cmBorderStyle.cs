/*
 * Border styles: cmBorderNone is 0 and cmBorderThin is 1, and the values after them are set
 * explicitly.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("F4573278-29F7-40E0-8CED-2004C3A5F618")]
	public enum cmBorderStyle
	{
		cmBorderNone,
		cmBorderThin,
		cmBorderClient = 2,
		cmBorderStatic = 4,
		cmBorderModal = 8,
		/// <summary>
		/// 0xA is 10, which equals cmBorderModal (8) plus cmBorderClient (2).
		/// </summary>
		cmBorderCorral = 0xA
	}
}
