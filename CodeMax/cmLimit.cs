/*
 * Fixed limits on text lengths, counts and tab size, where tabs range from 2 to 100.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("ECEDB94B-AC41-11D2-AB20-000000000000")]
	public enum cmLimit
	{
		cmMaxFindReplText = 100,
		cmFindReplaceMRUMax = 10,
		/// <summary>
		/// 1010 equals cmFindReplaceMRUMax (10) times one more than cmMaxFindReplText (101).
		/// </summary>
		cmFindReplaceMRUBuffSize = 1010,
		cmMaxMacros = 10,
		cmMaxCmdString = 50,
		cmMaxCmdDescription = 100,
		cmMaxLanguageName = 30,
		cmMaxTabSize = 100,
		cmMinTabSize = 2
	}
}
