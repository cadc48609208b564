/*
 * Numeric codes for editor commands, running from 100 to 241. Every member has an explicit value,
 * so moving a member does not change its number. Changing a number changes which command an
 * existing caller's stored code refers to.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[Guid("ECEDB94C-AC41-11D2-AB20-000000000000")]
	public enum cmCommand
	{
		/// <summary>
		/// Codes begin at 100, not 0, so no command has the value zero.
		/// </summary>
		cmCmdWordUppercase = 100,
		cmCmdWordTranspose = 101,
		/// <summary>
		/// Many movement commands have an Extend variant placed beside the plain form, such as
		/// cmCmdWordRightExtend at 102 next to cmCmdWordRight at 103.
		/// </summary>
		cmCmdWordRightExtend = 102,
		cmCmdWordRight = 103,
		cmCmdWordEndRight = 104,
		cmCmdWordEndRightExtend = 105,
		cmCmdWordLowerCase = 106,
		cmCmdWordLeftExtend = 107,
		cmCmdWordLeft = 108,
		cmCmdWordEndLeft = 109,
		cmCmdWordEndLeftExtend = 110,
		cmCmdWordDeleteToStart = 111,
		cmCmdWordDeleteToEnd = 112,
		cmCmdWordCapitalize = 113,
		cmCmdWindowStart = 114,
		cmCmdWindowScrollUp = 115,
		cmCmdWindowScrollToTop = 116,
		cmCmdWindowScrollToCenter = 117,
		cmCmdWindowScrollToBottom = 118,
		cmCmdWindowScrollRight = 119,
		cmCmdWindowScrollLeft = 120,
		cmCmdWindowScrollDown = 121,
		cmCmdWindowRightEdge = 122,
		cmCmdWindowLeftEdge = 123,
		cmCmdWindowEnd = 124,
		cmCmdUppercaseSelection = 125,
		cmCmdUntabifySelection = 126,
		cmCmdUnindentSelection = 127,
		cmCmdUndoChanges = 128,
		cmCmdUndo = 129,
		cmCmdTabifySelection = 130,
		cmCmdSentenceRight = 131,
		cmCmdSentenceLeft = 132,
		cmCmdSentenceCut = 133,
		cmCmdSelectSwapAnchor = 134,
		cmCmdSelectPara = 135,
		cmCmdSelectLine = 136,
		cmCmdSelectAll = 137,
		cmCmdRedoChanges = 138,
		cmCmdRedo = 139,
		cmCmdPaste = 140,
		cmCmdParaUp = 141,
		cmCmdParaDown = 142,
		cmCmdPageUpExtend = 143,
		cmCmdPageUp = 144,
		cmCmdPageDownExtend = 145,
		cmCmdPageDown = 146,
		cmCmdLowercaseSelection = 147,
		cmCmdLineUpExtend = 148,
		cmCmdLineUp = 149,
		cmCmdLineTranspose = 150,
		cmCmdLineStart = 151,
		cmCmdLineOpenBelow = 152,
		cmCmdLineOpenAbove = 153,
		cmCmdLineEndExtend = 154,
		cmCmdLineEnd = 155,
		cmCmdLineDownExtend = 156,
		cmCmdLineDown = 157,
		cmCmdLineDeleteToStart = 158,
		cmCmdLineDeleteToEnd = 159,
		cmCmdLineDelete = 160,
		cmCmdLineCut = 161,
		cmCmdIndentToPrev = 162,
		cmCmdIndentSelection = 163,
		cmCmdHomeExtend = 164,
		cmCmdHome = 165,
		cmCmdGotoMatchBrace = 166,
		cmCmdGotoIndentation = 167,
		cmCmdGotoLine = 168,
		/// <summary>
		/// The find and replace commands form one block, from 169 to 183.
		/// </summary>
		cmCmdFindReplace = 169,
		cmCmdReplace = 170,
		cmCmdReplaceAllInBuffer = 171,
		cmCmdReplaceAllInSelection = 172,
		cmCmdFindPrevWord = 173,
		cmCmdFindPrev = 174,
		cmCmdFindNextWord = 175,
		cmCmdFindNext = 176,
		cmCmdFindMarkAll = 177,
		cmCmdFind = 178,
		cmCmdSetFindText = 179,
		cmCmdSetReplaceText = 180,
		/// <summary>
		/// The toggles at 181, 182, 183, 185, 186 and 228 each have an explicit On and Off pair
		/// among 230 to 241, and the On member always takes the even value.
		/// </summary>
		cmCmdTogglePreserveCase = 181,
		cmCmdToggleWholeWord = 182,
		cmCmdToggleCaseSensitive = 183,
		cmCmdEnd = 184,
		cmCmdToggleWhitespaceDisplay = 185,
		cmCmdToggleOvertype = 186,
		cmCmdSetRepeatCount = 187,
		cmCmdDocumentStartExtend = 188,
		cmCmdDocumentStart = 189,
		cmCmdDocumentEndExtend = 190,
		cmCmdDocumentEnd = 191,
		cmCmdDeleteHorizontalSpace = 192,
		cmCmdDeleteBlankLines = 193,
		cmCmdDeleteBack = 194,
		cmCmdDelete = 195,
		cmCmdCutSelection = 196,
		cmCmdCut = 197,
		cmCmdCopy = 198,
		cmCmdCharTranspose = 199,
		cmCmdCharRightExtend = 200,
		cmCmdCharRight = 201,
		cmCmdCharLeftExtend = 202,
		cmCmdCharLeft = 203,
		cmCmdBookmarkToggle = 204,
		cmCmdBookmarkPrev = 205,
		cmCmdBookmarkNext = 206,
		cmCmdBookmarkClearAll = 207,
		cmCmdBookmarkJumpToFirst = 208,
		cmCmdBookmarkJumpToLast = 209,
		cmCmdAppendNextCut = 210,
		cmCmdInsertChar = 211,
		cmCmdNewLine = 212,
		cmCmdRecordMacro = 213,
		/// <summary>
		/// cmCmdPlayMacro1 to cmCmdPlayMacro10 take the ten consecutive codes 214 to 223, the same
		/// count as cmLimit.cmMaxMacros.
		/// </summary>
		cmCmdPlayMacro1 = 214,
		cmCmdPlayMacro2 = 215,
		cmCmdPlayMacro3 = 216,
		cmCmdPlayMacro4 = 217,
		cmCmdPlayMacro5 = 218,
		cmCmdPlayMacro6 = 219,
		cmCmdPlayMacro7 = 220,
		cmCmdPlayMacro8 = 221,
		cmCmdPlayMacro9 = 222,
		cmCmdPlayMacro10 = 223,
		cmCmdProperties = 224,
		cmCmdBeginUndo = 225,
		cmCmdEndUndo = 226,
		/// <summary>
		/// The list jumps from 226 to 228, so no named command has the value 227.
		/// </summary>
		cmCmdToggleRegExp = 228,
		cmCmdClearSelection = 229,
		cmCmdRegExpOn = 230,
		cmCmdRegExpOff = 231,
		cmCmdWholeWordOn = 232,
		cmCmdWholeWordOff = 233,
		cmCmdPreserveCaseOn = 234,
		cmCmdPreserveCaseOff = 235,
		cmCmdCaseSensitiveOn = 236,
		cmCmdCaseSensitiveOff = 237,
		cmCmdWhitespaceDisplayOn = 238,
		cmCmdWhitespaceDisplayOff = 239,
		cmCmdOvertypeOn = 240,
		cmCmdOvertypeOff = 241
	}
}
