/*
 * Indexes the colors a caller can set, numbered from 0 in declaration order, so inserting a member
 * shifts every later value.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("ECEDB94D-AC41-11D2-AB20-000000000000")]
	public enum cmColorItem
	{
		cmClrWindow,
		cmClrLeftMargin,
		/// <summary>
		/// From here to cmClrLineNumberBk, items come in pairs: the foreground item has the even
		/// value, and its Bk background item takes the next odd one.
		/// </summary>
		cmClrBookmark,
		cmClrBookmarkBk,
		cmClrText,
		cmClrTextBk,
		cmClrNumber,
		cmClrNumberBk,
		cmClrKeyword,
		cmClrKeywordBk,
		cmClrOperator,
		cmClrOperatorBk,
		cmClrScopeKeyword,
		cmClrScopeKeywordBk,
		cmClrComment,
		cmClrCommentBk,
		cmClrString,
		cmClrStringBk,
		cmClrTagText,
		cmClrTagTextBk,
		cmClrTagEntity,
		cmClrTagEntityBk,
		cmClrTagElementName,
		cmClrTagElementNameBk,
		cmClrTagAttributeName,
		cmClrTagAttributeNameBk,
		cmClrLineNumber,
		cmClrLineNumberBk,
		/// <summary>
		/// These last three items, 28 to 30, have no Bk partner.
		/// </summary>
		cmClrHDividerLines,
		cmClrVDividerLines,
		cmClrHighlightedLine
	}
}
