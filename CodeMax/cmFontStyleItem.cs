/*
 * Indexes the text kinds for font styles, numbered 0 to 11. Each name matches a foreground item in
 * cmColorItem, but the numbers differ.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("FEE5A5D1-B321-11D2-AB37-000000000000")]
	public enum cmFontStyleItem
	{
		cmStyText,
		cmStyNumber,
		cmStyKeyword,
		cmStyOperator,
		cmStyScopeKeyword,
		cmStyComment,
		cmStyString,
		cmStyTagText,
		cmStyTagEntity,
		cmStyTagElementName,
		cmStyTagAttributeName,
		cmStyLineNumber
	}
}
